<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScaricoDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmScaricoDB))
        Me.FramePrincipaleScaricoDB = New BrariZa.Frame()
        Me.PanelProdottoDaCaricare = New System.Windows.Forms.Panel()
        Me.LottoInEntrata = New BrariZa.iDatiText()
        Me.LbGeneraNLotto = New System.Windows.Forms.Label()
        Me.PanelUmx = New System.Windows.Forms.Panel()
        Me.PesoUmx = New BrariZa.iDatiText()
        Me.ConvUmx = New BrariZa.iDatiText()
        Me.QuantitaUmx = New BrariZa.iDatiText()
        Me.Umx = New BrariZa.iDatiText()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AncheSenzaDB = New System.Windows.Forms.CheckBox()
        Me.DtScad = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.CodiceConDB = New BrariZa.Rt()
        Me.pProcedo = New System.Windows.Forms.Button()
        Me.LblUnitaMisura = New System.Windows.Forms.Label()
        Me.Quantita = New BrariZa.iDatiText()
        Me.FrameScaricoComponenti = New BrariZa.Frame()
        Me.pAggiungiCodice = New System.Windows.Forms.Button()
        Me.FrameScarico = New BrariZa.Frame()
        Me.IdSelezLotti = New BrariZa.iDatiText()
        Me.NuovoScaricoPrec = New BrariZa.iDatiText()
        Me.IdTmpDb = New BrariZa.iDatiText()
        Me.LabelUM = New System.Windows.Forms.Label()
        Me.ArtlottoScar = New BrariZa.iDatiText()
        Me.Lotto = New BrariZa.iDatiText()
        Me.Codice = New BrariZa.Rt()
        Me.PosiDb = New BrariZa.iDatiText()
        Me.NLlottoScar = New BrariZa.iDatiText()
        Me.pChiudiFrameQdaScar = New System.Windows.Forms.Button()
        Me.NuovoScarico = New BrariZa.iDatiText()
        Me.Fabbisogno = New BrariZa.iDatiText()
        Me.pConfermaQdaScar = New System.Windows.Forms.Button()
        Me.Rimanenza = New BrariZa.iDatiText()
        Me.FrameAggiungiCodice = New BrariZa.Frame()
        Me.LabelUmX = New System.Windows.Forms.Label()
        Me.CodiceX = New BrariZa.Rt()
        Me.PosiDbX = New BrariZa.iDatiText()
        Me.PchiudiFrameAggiungiCodice = New System.Windows.Forms.Button()
        Me.FabbisognoX = New BrariZa.iDatiText()
        Me.pConfermaAggiungiCodice = New System.Windows.Forms.Button()
        Me.OptValPrezzoUltimoAcq = New System.Windows.Forms.RadioButton()
        Me.OptValPrezzoAcqAnagrafica = New System.Windows.Forms.RadioButton()
        Me.Label13 = New BrariZa.Label(Me.components)
        Me.OptValPrezzoMedioAcq = New System.Windows.Forms.RadioButton()
        Me.TotCosto = New BrariZa.iDatiText()
        Me.pValorizzo = New System.Windows.Forms.Button()
        Me.pScaricoCodiceNonPrevisto = New System.Windows.Forms.Button()
        Me.pScaricoAutomatico = New System.Windows.Forms.Button()
        Me.pChiudiFrameScaricoComponenti = New System.Windows.Forms.Button()
        Me.PChiudi = New System.Windows.Forms.Button()
        Me.LabelProdottoDiCuiScaricareLotti = New BrariZa.Label(Me.components)
        Me.GrigliaRigheDB = New BrariZa.GrigliaX()
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.GrigliaSelezLotti = New BrariZa.GrigliaX()
        Me.GrigliaLottiSelezionati = New BrariZa.GrigliaX()
        Me.FramePrincipaleScaricoDB.SuspendLayout()
        Me.PanelProdottoDaCaricare.SuspendLayout()
        Me.PanelUmx.SuspendLayout()
        Me.FrameScaricoComponenti.SuspendLayout()
        Me.FrameScarico.SuspendLayout()
        Me.FrameAggiungiCodice.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePrincipaleScaricoDB
        '
        Me.FramePrincipaleScaricoDB.Controls.Add(Me.PanelProdottoDaCaricare)
        Me.FramePrincipaleScaricoDB.Controls.Add(Me.FrameScaricoComponenti)
        Me.FramePrincipaleScaricoDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePrincipaleScaricoDB.Location = New System.Drawing.Point(3, 3)
        Me.FramePrincipaleScaricoDB.Margin = New System.Windows.Forms.Padding(4)
        Me.FramePrincipaleScaricoDB.Name = "FramePrincipaleScaricoDB"
        Me.FramePrincipaleScaricoDB.Size = New System.Drawing.Size(852, 626)
        Me.FramePrincipaleScaricoDB.TabIndex = 724
        Me.FramePrincipaleScaricoDB.zCaption = ""
        Me.FramePrincipaleScaricoDB.zColore = System.Drawing.Color.Transparent
        Me.FramePrincipaleScaricoDB.zColoreLabel = System.Drawing.Color.Blue
        Me.FramePrincipaleScaricoDB.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FramePrincipaleScaricoDB.zSpessoreBordo = 1
        Me.FramePrincipaleScaricoDB.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FramePrincipaleScaricoDB.zTred = False
        '
        'PanelProdottoDaCaricare
        '
        Me.PanelProdottoDaCaricare.Controls.Add(Me.LottoInEntrata)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.LbGeneraNLotto)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.PanelUmx)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.Label3)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.Label2)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.Label1)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.AncheSenzaDB)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.DtScad)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.McHelp1)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.CodiceConDB)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.pProcedo)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.LblUnitaMisura)
        Me.PanelProdottoDaCaricare.Controls.Add(Me.Quantita)
        Me.PanelProdottoDaCaricare.Location = New System.Drawing.Point(9, 3)
        Me.PanelProdottoDaCaricare.Name = "PanelProdottoDaCaricare"
        Me.PanelProdottoDaCaricare.Size = New System.Drawing.Size(828, 117)
        Me.PanelProdottoDaCaricare.TabIndex = 735
        '
        'LottoInEntrata
        '
        Me.LottoInEntrata.BackColor = System.Drawing.Color.Transparent
        Me.LottoInEntrata.Location = New System.Drawing.Point(144, 72)
        Me.LottoInEntrata.Name = "LottoInEntrata"
        Me.LottoInEntrata.Size = New System.Drawing.Size(76, 23)
        Me.LottoInEntrata.TabIndex = 735
        Me.LottoInEntrata.Value = ""
        Me.LottoInEntrata.zAllineaDx = False
        Me.LottoInEntrata.zCaption = "Lotto"
        Me.LottoInEntrata.zColoreBlu = False
        Me.LottoInEntrata.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LottoInEntrata.zLunLabel = 0
        Me.LottoInEntrata.zMaiuscolo = False
        Me.LottoInEntrata.zMaxDecimali = 5
        Me.LottoInEntrata.zMaxLength = 18
        Me.LottoInEntrata.zMultiLine = False
        Me.LottoInEntrata.zNomeCampoField = ""
        Me.LottoInEntrata.zNumDecimali = 4
        Me.LottoInEntrata.zPriorita = 0
        Me.LottoInEntrata.zRsData = "TaRigheDB"
        Me.LottoInEntrata.zTipo = GetType(String)
        Me.LottoInEntrata.zToolTipDescrizione = Nothing
        '
        'LbGeneraNLotto
        '
        Me.LbGeneraNLotto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LbGeneraNLotto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbGeneraNLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbGeneraNLotto.ForeColor = System.Drawing.Color.Blue
        Me.LbGeneraNLotto.Location = New System.Drawing.Point(153, 96)
        Me.LbGeneraNLotto.Name = "LbGeneraNLotto"
        Me.LbGeneraNLotto.Size = New System.Drawing.Size(53, 14)
        Me.LbGeneraNLotto.TabIndex = 743
        Me.LbGeneraNLotto.Text = "genera lotto"
        '
        'PanelUmx
        '
        Me.PanelUmx.Controls.Add(Me.PesoUmx)
        Me.PanelUmx.Controls.Add(Me.ConvUmx)
        Me.PanelUmx.Controls.Add(Me.QuantitaUmx)
        Me.PanelUmx.Controls.Add(Me.Umx)
        Me.PanelUmx.Controls.Add(Me.Label43)
        Me.PanelUmx.Location = New System.Drawing.Point(295, 57)
        Me.PanelUmx.Name = "PanelUmx"
        Me.PanelUmx.Size = New System.Drawing.Size(240, 41)
        Me.PanelUmx.TabIndex = 742
        Me.PanelUmx.TabStop = True
        '
        'PesoUmx
        '
        Me.PesoUmx.BackColor = System.Drawing.Color.Transparent
        Me.PesoUmx.Location = New System.Drawing.Point(172, 17)
        Me.PesoUmx.Name = "PesoUmx"
        Me.PesoUmx.Size = New System.Drawing.Size(48, 21)
        Me.PesoUmx.TabIndex = 219
        Me.PesoUmx.Value = ""
        Me.PesoUmx.zAllineaDx = False
        Me.PesoUmx.zCaption = "PesoUmx"
        Me.PesoUmx.zColoreBlu = False
        Me.PesoUmx.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.PesoUmx.zLunLabel = 0
        Me.PesoUmx.zMaiuscolo = False
        Me.PesoUmx.zMaxDecimali = 3
        Me.PesoUmx.zMaxLength = 32767
        Me.PesoUmx.zMultiLine = False
        Me.PesoUmx.zNomeCampoField = ""
        Me.PesoUmx.zNumDecimali = 0
        Me.PesoUmx.zPriorita = 0
        Me.PesoUmx.zRsData = ""
        Me.PesoUmx.zTipo = GetType(Decimal)
        Me.PesoUmx.zToolTipDescrizione = Nothing
        '
        'ConvUmx
        '
        Me.ConvUmx.BackColor = System.Drawing.Color.Transparent
        Me.ConvUmx.Location = New System.Drawing.Point(51, 17)
        Me.ConvUmx.Name = "ConvUmx"
        Me.ConvUmx.Size = New System.Drawing.Size(43, 21)
        Me.ConvUmx.TabIndex = 217
        Me.ConvUmx.Value = ""
        Me.ConvUmx.zAllineaDx = False
        Me.ConvUmx.zCaption = "ConvUmx"
        Me.ConvUmx.zColoreBlu = False
        Me.ConvUmx.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.ConvUmx.zLunLabel = 0
        Me.ConvUmx.zMaiuscolo = False
        Me.ConvUmx.zMaxDecimali = 0
        Me.ConvUmx.zMaxLength = 32767
        Me.ConvUmx.zMultiLine = False
        Me.ConvUmx.zNomeCampoField = ""
        Me.ConvUmx.zNumDecimali = 0
        Me.ConvUmx.zPriorita = 0
        Me.ConvUmx.zRsData = ""
        Me.ConvUmx.zTipo = GetType(Decimal)
        Me.ConvUmx.zToolTipDescrizione = Nothing
        '
        'QuantitaUmx
        '
        Me.QuantitaUmx.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaUmx.Location = New System.Drawing.Point(105, 17)
        Me.QuantitaUmx.Name = "QuantitaUmx"
        Me.QuantitaUmx.Size = New System.Drawing.Size(52, 21)
        Me.QuantitaUmx.TabIndex = 218
        Me.QuantitaUmx.Value = ""
        Me.QuantitaUmx.zAllineaDx = False
        Me.QuantitaUmx.zCaption = "QuantitaUmx"
        Me.QuantitaUmx.zColoreBlu = False
        Me.QuantitaUmx.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.QuantitaUmx.zLunLabel = 0
        Me.QuantitaUmx.zMaiuscolo = False
        Me.QuantitaUmx.zMaxDecimali = 0
        Me.QuantitaUmx.zMaxLength = 32767
        Me.QuantitaUmx.zMultiLine = False
        Me.QuantitaUmx.zNomeCampoField = ""
        Me.QuantitaUmx.zNumDecimali = 0
        Me.QuantitaUmx.zPriorita = 0
        Me.QuantitaUmx.zRsData = ""
        Me.QuantitaUmx.zTipo = GetType(Decimal)
        Me.QuantitaUmx.zToolTipDescrizione = Nothing
        '
        'Umx
        '
        Me.Umx.BackColor = System.Drawing.Color.Transparent
        Me.Umx.Location = New System.Drawing.Point(3, 17)
        Me.Umx.Name = "Umx"
        Me.Umx.Size = New System.Drawing.Size(42, 21)
        Me.Umx.TabIndex = 216
        Me.Umx.Value = ""
        Me.Umx.zAllineaDx = False
        Me.Umx.zCaption = "Umx"
        Me.Umx.zColoreBlu = False
        Me.Umx.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.Umx.zLunLabel = 0
        Me.Umx.zMaiuscolo = False
        Me.Umx.zMaxDecimali = -1
        Me.Umx.zMaxLength = 5
        Me.Umx.zMultiLine = False
        Me.Umx.zNomeCampoField = ""
        Me.Umx.zNumDecimali = 0
        Me.Umx.zPriorita = 0
        Me.Umx.zRsData = "TaRigheCorpo"
        Me.Umx.zTipo = GetType(String)
        Me.Umx.zToolTipDescrizione = Nothing
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(246, 18)
        Me.Label43.TabIndex = 216
        Me.Label43.Text = "Umx    ConvUmx  quantità   peso x Umx"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(226, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 14)
        Me.Label3.TabIndex = 741
        Me.Label3.Text = "Scadenza"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(161, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 20)
        Me.Label2.TabIndex = 740
        Me.Label2.Text = "Lotto"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(34, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 18)
        Me.Label1.TabIndex = 739
        Me.Label1.Text = "Quantità prodotta"
        '
        'AncheSenzaDB
        '
        Me.AncheSenzaDB.AutoSize = True
        Me.AncheSenzaDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AncheSenzaDB.Location = New System.Drawing.Point(737, 11)
        Me.AncheSenzaDB.Name = "AncheSenzaDB"
        Me.AncheSenzaDB.Size = New System.Drawing.Size(90, 16)
        Me.AncheSenzaDB.TabIndex = 738
        Me.AncheSenzaDB.Text = "AncheSenzaDB"
        Me.AncheSenzaDB.UseVisualStyleBackColor = True
        '
        'DtScad
        '
        Me.DtScad.BackColor = System.Drawing.Color.Transparent
        Me.DtScad.Location = New System.Drawing.Point(232, 73)
        Me.DtScad.Name = "DtScad"
        Me.DtScad.Size = New System.Drawing.Size(52, 23)
        Me.DtScad.TabIndex = 737
        Me.DtScad.Value = ""
        Me.DtScad.zAllineaDx = False
        Me.DtScad.zCaption = "data scad."
        Me.DtScad.zColoreBlu = False
        Me.DtScad.zDimensione = BrariZa.Varie.Dimensioni.Minima
        Me.DtScad.zLunLabel = 0
        Me.DtScad.zMaiuscolo = True
        Me.DtScad.zMaxDecimali = -1
        Me.DtScad.zMaxLength = 32767
        Me.DtScad.zMultiLine = False
        Me.DtScad.zNomeCampoField = ""
        Me.DtScad.zNumDecimali = 0
        Me.DtScad.zPriorita = 0
        Me.DtScad.zRsData = ""
        Me.DtScad.zTipo = GetType(Date)
        Me.DtScad.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(3, -1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(31, 30)
        Me.McHelp1.TabIndex = 339
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "ScaricoDBlotti.aspx"
        '
        'CodiceConDB
        '
        Me.CodiceConDB.BackColor = System.Drawing.Color.Transparent
        Me.CodiceConDB.Location = New System.Drawing.Point(35, 19)
        Me.CodiceConDB.Name = "CodiceConDB"
        Me.CodiceConDB.Size = New System.Drawing.Size(696, 25)
        Me.CodiceConDB.TabIndex = 723
        Me.CodiceConDB.Value = ""
        Me.CodiceConDB.zAllineaDx = False
        Me.CodiceConDB.zCaption = "Codice prodotto da caricare"
        Me.CodiceConDB.zColoreBlu = False
        Me.CodiceConDB.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodiceConDB.zEsceAncheSeNonEsiste = False
        Me.CodiceConDB.zEventoBinocolo = False
        Me.CodiceConDB.zINIfile = ""
        Me.CodiceConDB.zLunCod = 90
        Me.CodiceConDB.zLunLabel = 180
        Me.CodiceConDB.zMaiuscolo = True
        Me.CodiceConDB.zMaxLength = 32767
        Me.CodiceConDB.zNomeCampoDescr = "Descrizione"
        Me.CodiceConDB.zNomeCampoDescr1 = ""
        Me.CodiceConDB.zNomeCampoField = ""
        Me.CodiceConDB.zNomeCampoIngresso = "Cod"
        Me.CodiceConDB.zObbligatorio = False
        Me.CodiceConDB.zOrderBy = "Cod"
        Me.CodiceConDB.zOrdineDescrescente = False
        Me.CodiceConDB.zPriorita = 0
        Me.CodiceConDB.zRecordSource = "Select * from zCodiciRiga WHERE NcomponentiDB<>0"
        Me.CodiceConDB.zRsData = ""
        Me.CodiceConDB.zSt = Nothing
        Me.CodiceConDB.zTipo = GetType(String)
        Me.CodiceConDB.zTitolo = "Anagrafica prodotti"
        Me.CodiceConDB.zToolTipDescrizione = Nothing
        Me.CodiceConDB.zTrePt = False
        '
        'pProcedo
        '
        Me.pProcedo.ForeColor = System.Drawing.Color.Blue
        Me.pProcedo.Location = New System.Drawing.Point(550, 74)
        Me.pProcedo.Name = "pProcedo"
        Me.pProcedo.Size = New System.Drawing.Size(230, 25)
        Me.pProcedo.TabIndex = 734
        Me.pProcedo.Text = "Selezione componenti da scaricare"
        Me.pProcedo.UseVisualStyleBackColor = True
        '
        'LblUnitaMisura
        '
        Me.LblUnitaMisura.BackColor = System.Drawing.Color.Transparent
        Me.LblUnitaMisura.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitaMisura.Location = New System.Drawing.Point(26, 72)
        Me.LblUnitaMisura.Name = "LblUnitaMisura"
        Me.LblUnitaMisura.Size = New System.Drawing.Size(48, 19)
        Me.LblUnitaMisura.TabIndex = 726
        Me.LblUnitaMisura.Text = "UM"
        Me.LblUnitaMisura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Quantita
        '
        Me.Quantita.BackColor = System.Drawing.Color.Transparent
        Me.Quantita.Location = New System.Drawing.Point(77, 72)
        Me.Quantita.Name = "Quantita"
        Me.Quantita.Size = New System.Drawing.Size(55, 23)
        Me.Quantita.TabIndex = 724
        Me.Quantita.Value = ""
        Me.Quantita.zAllineaDx = False
        Me.Quantita.zCaption = "Quantita prodotta"
        Me.Quantita.zColoreBlu = False
        Me.Quantita.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Quantita.zLunLabel = 0
        Me.Quantita.zMaiuscolo = False
        Me.Quantita.zMaxDecimali = 5
        Me.Quantita.zMaxLength = 32767
        Me.Quantita.zMultiLine = False
        Me.Quantita.zNomeCampoField = ""
        Me.Quantita.zNumDecimali = 4
        Me.Quantita.zPriorita = 0
        Me.Quantita.zRsData = "TaRigheDB"
        Me.Quantita.zTipo = GetType(Decimal)
        Me.Quantita.zToolTipDescrizione = Nothing
        '
        'FrameScaricoComponenti
        '
        Me.FrameScaricoComponenti.Controls.Add(Me.pAggiungiCodice)
        Me.FrameScaricoComponenti.Controls.Add(Me.FrameScarico)
        Me.FrameScaricoComponenti.Controls.Add(Me.FrameAggiungiCodice)
        Me.FrameScaricoComponenti.Controls.Add(Me.OptValPrezzoUltimoAcq)
        Me.FrameScaricoComponenti.Controls.Add(Me.OptValPrezzoAcqAnagrafica)
        Me.FrameScaricoComponenti.Controls.Add(Me.Label13)
        Me.FrameScaricoComponenti.Controls.Add(Me.OptValPrezzoMedioAcq)
        Me.FrameScaricoComponenti.Controls.Add(Me.TotCosto)
        Me.FrameScaricoComponenti.Controls.Add(Me.pValorizzo)
        Me.FrameScaricoComponenti.Controls.Add(Me.pScaricoCodiceNonPrevisto)
        Me.FrameScaricoComponenti.Controls.Add(Me.pScaricoAutomatico)
        Me.FrameScaricoComponenti.Controls.Add(Me.pChiudiFrameScaricoComponenti)
        Me.FrameScaricoComponenti.Controls.Add(Me.PChiudi)
        Me.FrameScaricoComponenti.Controls.Add(Me.LabelProdottoDiCuiScaricareLotti)
        Me.FrameScaricoComponenti.Controls.Add(Me.GrigliaRigheDB)
        Me.FrameScaricoComponenti.Controls.Add(Me.Pconferma)
        Me.FrameScaricoComponenti.Controls.Add(Me.GrigliaSelezLotti)
        Me.FrameScaricoComponenti.Controls.Add(Me.GrigliaLottiSelezionati)
        Me.FrameScaricoComponenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameScaricoComponenti.Location = New System.Drawing.Point(10, 121)
        Me.FrameScaricoComponenti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameScaricoComponenti.Name = "FrameScaricoComponenti"
        Me.FrameScaricoComponenti.Size = New System.Drawing.Size(827, 500)
        Me.FrameScaricoComponenti.TabIndex = 736
        Me.FrameScaricoComponenti.zCaption = ""
        Me.FrameScaricoComponenti.zColore = System.Drawing.Color.Transparent
        Me.FrameScaricoComponenti.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameScaricoComponenti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameScaricoComponenti.zSpessoreBordo = 1
        Me.FrameScaricoComponenti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameScaricoComponenti.zTred = False
        '
        'pAggiungiCodice
        '
        Me.pAggiungiCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAggiungiCodice.ForeColor = System.Drawing.Color.Blue
        Me.pAggiungiCodice.Location = New System.Drawing.Point(722, 39)
        Me.pAggiungiCodice.Name = "pAggiungiCodice"
        Me.pAggiungiCodice.Size = New System.Drawing.Size(102, 38)
        Me.pAggiungiCodice.TabIndex = 745
        Me.pAggiungiCodice.Text = "Aggiungi codice non previsto in db"
        Me.pAggiungiCodice.UseVisualStyleBackColor = True
        '
        'FrameScarico
        '
        Me.FrameScarico.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameScarico.Controls.Add(Me.IdSelezLotti)
        Me.FrameScarico.Controls.Add(Me.NuovoScaricoPrec)
        Me.FrameScarico.Controls.Add(Me.IdTmpDb)
        Me.FrameScarico.Controls.Add(Me.LabelUM)
        Me.FrameScarico.Controls.Add(Me.ArtlottoScar)
        Me.FrameScarico.Controls.Add(Me.Lotto)
        Me.FrameScarico.Controls.Add(Me.Codice)
        Me.FrameScarico.Controls.Add(Me.PosiDb)
        Me.FrameScarico.Controls.Add(Me.NLlottoScar)
        Me.FrameScarico.Controls.Add(Me.pChiudiFrameQdaScar)
        Me.FrameScarico.Controls.Add(Me.NuovoScarico)
        Me.FrameScarico.Controls.Add(Me.Fabbisogno)
        Me.FrameScarico.Controls.Add(Me.pConfermaQdaScar)
        Me.FrameScarico.Controls.Add(Me.Rimanenza)
        Me.FrameScarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameScarico.Location = New System.Drawing.Point(170, 285)
        Me.FrameScarico.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameScarico.Name = "FrameScarico"
        Me.FrameScarico.Size = New System.Drawing.Size(644, 154)
        Me.FrameScarico.TabIndex = 731
        Me.FrameScarico.zCaption = "Scarico codice gestito / non gestito a lotti"
        Me.FrameScarico.zColore = System.Drawing.Color.Transparent
        Me.FrameScarico.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameScarico.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameScarico.zSpessoreBordo = 1
        Me.FrameScarico.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameScarico.zTred = False
        '
        'IdSelezLotti
        '
        Me.IdSelezLotti.BackColor = System.Drawing.Color.Transparent
        Me.IdSelezLotti.Enabled = False
        Me.IdSelezLotti.Location = New System.Drawing.Point(524, 42)
        Me.IdSelezLotti.Name = "IdSelezLotti"
        Me.IdSelezLotti.Size = New System.Drawing.Size(99, 20)
        Me.IdSelezLotti.TabIndex = 743
        Me.IdSelezLotti.Value = ""
        Me.IdSelezLotti.zAllineaDx = True
        Me.IdSelezLotti.zCaption = "IdSelezLotti"
        Me.IdSelezLotti.zColoreBlu = False
        Me.IdSelezLotti.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.IdSelezLotti.zLunLabel = 60
        Me.IdSelezLotti.zMaiuscolo = False
        Me.IdSelezLotti.zMaxDecimali = -1
        Me.IdSelezLotti.zMaxLength = 32767
        Me.IdSelezLotti.zMultiLine = False
        Me.IdSelezLotti.zNomeCampoField = "posi"
        Me.IdSelezLotti.zNumDecimali = 0
        Me.IdSelezLotti.zPriorita = 0
        Me.IdSelezLotti.zRsData = ""
        Me.IdSelezLotti.zTipo = GetType(Short)
        Me.IdSelezLotti.zToolTipDescrizione = Nothing
        '
        'NuovoScaricoPrec
        '
        Me.NuovoScaricoPrec.BackColor = System.Drawing.Color.Transparent
        Me.NuovoScaricoPrec.Enabled = False
        Me.NuovoScaricoPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.NuovoScaricoPrec.Location = New System.Drawing.Point(206, 96)
        Me.NuovoScaricoPrec.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.NuovoScaricoPrec.Name = "NuovoScaricoPrec"
        Me.NuovoScaricoPrec.Size = New System.Drawing.Size(60, 23)
        Me.NuovoScaricoPrec.TabIndex = 742
        Me.NuovoScaricoPrec.Value = ""
        Me.NuovoScaricoPrec.zAllineaDx = False
        Me.NuovoScaricoPrec.zCaption = "NuovoScaricoPrec"
        Me.NuovoScaricoPrec.zColoreBlu = False
        Me.NuovoScaricoPrec.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NuovoScaricoPrec.zLunLabel = 0
        Me.NuovoScaricoPrec.zMaiuscolo = False
        Me.NuovoScaricoPrec.zMaxDecimali = -1
        Me.NuovoScaricoPrec.zMaxLength = 32767
        Me.NuovoScaricoPrec.zMultiLine = False
        Me.NuovoScaricoPrec.zNomeCampoField = Nothing
        Me.NuovoScaricoPrec.zNumDecimali = 2
        Me.NuovoScaricoPrec.zPriorita = 0
        Me.NuovoScaricoPrec.zRsData = ""
        Me.NuovoScaricoPrec.zTipo = GetType(Decimal)
        Me.NuovoScaricoPrec.zToolTipDescrizione = Nothing
        '
        'IdTmpDb
        '
        Me.IdTmpDb.BackColor = System.Drawing.Color.Transparent
        Me.IdTmpDb.Enabled = False
        Me.IdTmpDb.Location = New System.Drawing.Point(524, 62)
        Me.IdTmpDb.Name = "IdTmpDb"
        Me.IdTmpDb.Size = New System.Drawing.Size(99, 20)
        Me.IdTmpDb.TabIndex = 741
        Me.IdTmpDb.Value = ""
        Me.IdTmpDb.zAllineaDx = True
        Me.IdTmpDb.zCaption = "IdTmpDb"
        Me.IdTmpDb.zColoreBlu = False
        Me.IdTmpDb.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.IdTmpDb.zLunLabel = 60
        Me.IdTmpDb.zMaiuscolo = False
        Me.IdTmpDb.zMaxDecimali = -1
        Me.IdTmpDb.zMaxLength = 32767
        Me.IdTmpDb.zMultiLine = False
        Me.IdTmpDb.zNomeCampoField = "posi"
        Me.IdTmpDb.zNumDecimali = 0
        Me.IdTmpDb.zPriorita = 0
        Me.IdTmpDb.zRsData = ""
        Me.IdTmpDb.zTipo = GetType(Short)
        Me.IdTmpDb.zToolTipDescrizione = Nothing
        '
        'LabelUM
        '
        Me.LabelUM.BackColor = System.Drawing.Color.Transparent
        Me.LabelUM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUM.Location = New System.Drawing.Point(102, 123)
        Me.LabelUM.Name = "LabelUM"
        Me.LabelUM.Size = New System.Drawing.Size(34, 19)
        Me.LabelUM.TabIndex = 740
        Me.LabelUM.Text = "UM"
        Me.LabelUM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArtlottoScar
        '
        Me.ArtlottoScar.BackColor = System.Drawing.Color.Transparent
        Me.ArtlottoScar.Enabled = False
        Me.ArtlottoScar.Location = New System.Drawing.Point(522, 102)
        Me.ArtlottoScar.Name = "ArtlottoScar"
        Me.ArtlottoScar.Size = New System.Drawing.Size(102, 20)
        Me.ArtlottoScar.TabIndex = 739
        Me.ArtlottoScar.Value = ""
        Me.ArtlottoScar.zAllineaDx = True
        Me.ArtlottoScar.zCaption = "ArtlottoScar"
        Me.ArtlottoScar.zColoreBlu = False
        Me.ArtlottoScar.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ArtlottoScar.zLunLabel = 65
        Me.ArtlottoScar.zMaiuscolo = False
        Me.ArtlottoScar.zMaxDecimali = -1
        Me.ArtlottoScar.zMaxLength = 32767
        Me.ArtlottoScar.zMultiLine = False
        Me.ArtlottoScar.zNomeCampoField = "posi"
        Me.ArtlottoScar.zNumDecimali = 0
        Me.ArtlottoScar.zPriorita = 0
        Me.ArtlottoScar.zRsData = ""
        Me.ArtlottoScar.zTipo = GetType(Short)
        Me.ArtlottoScar.zToolTipDescrizione = Nothing
        '
        'Lotto
        '
        Me.Lotto.BackColor = System.Drawing.Color.Transparent
        Me.Lotto.Enabled = False
        Me.Lotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Lotto.Location = New System.Drawing.Point(8, 45)
        Me.Lotto.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(207, 23)
        Me.Lotto.TabIndex = 738
        Me.Lotto.Value = ""
        Me.Lotto.zAllineaDx = False
        Me.Lotto.zCaption = "Lotto"
        Me.Lotto.zColoreBlu = False
        Me.Lotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Lotto.zLunLabel = 130
        Me.Lotto.zMaiuscolo = False
        Me.Lotto.zMaxDecimali = -1
        Me.Lotto.zMaxLength = 32767
        Me.Lotto.zMultiLine = False
        Me.Lotto.zNomeCampoField = Nothing
        Me.Lotto.zNumDecimali = 2
        Me.Lotto.zPriorita = 0
        Me.Lotto.zRsData = ""
        Me.Lotto.zTipo = GetType(String)
        Me.Lotto.zToolTipDescrizione = Nothing
        '
        'Codice
        '
        Me.Codice.BackColor = System.Drawing.Color.Transparent
        Me.Codice.Location = New System.Drawing.Point(8, 17)
        Me.Codice.Name = "Codice"
        Me.Codice.Size = New System.Drawing.Size(580, 23)
        Me.Codice.TabIndex = 737
        Me.Codice.Value = ""
        Me.Codice.zAllineaDx = False
        Me.Codice.zCaption = "Codice"
        Me.Codice.zColoreBlu = False
        Me.Codice.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Codice.zEsceAncheSeNonEsiste = False
        Me.Codice.zEventoBinocolo = False
        Me.Codice.zINIfile = ""
        Me.Codice.zLunCod = 80
        Me.Codice.zLunLabel = 130
        Me.Codice.zMaiuscolo = True
        Me.Codice.zMaxLength = 32767
        Me.Codice.zNomeCampoDescr = "Descrizione"
        Me.Codice.zNomeCampoDescr1 = ""
        Me.Codice.zNomeCampoField = ""
        Me.Codice.zNomeCampoIngresso = "Cod"
        Me.Codice.zObbligatorio = False
        Me.Codice.zOrderBy = "Cod"
        Me.Codice.zOrdineDescrescente = False
        Me.Codice.zPriorita = 0
        Me.Codice.zRecordSource = "Select * from zCodiciRiga "
        Me.Codice.zRsData = ""
        Me.Codice.zSt = Nothing
        Me.Codice.zTipo = GetType(String)
        Me.Codice.zTitolo = "Anagrafica prodotti"
        Me.Codice.zToolTipDescrizione = Nothing
        Me.Codice.zTrePt = False
        '
        'PosiDb
        '
        Me.PosiDb.BackColor = System.Drawing.Color.Transparent
        Me.PosiDb.Enabled = False
        Me.PosiDb.Location = New System.Drawing.Point(549, 81)
        Me.PosiDb.Name = "PosiDb"
        Me.PosiDb.Size = New System.Drawing.Size(75, 20)
        Me.PosiDb.TabIndex = 736
        Me.PosiDb.Value = ""
        Me.PosiDb.zAllineaDx = True
        Me.PosiDb.zCaption = "PosiDb"
        Me.PosiDb.zColoreBlu = False
        Me.PosiDb.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.PosiDb.zLunLabel = 40
        Me.PosiDb.zMaiuscolo = False
        Me.PosiDb.zMaxDecimali = -1
        Me.PosiDb.zMaxLength = 32767
        Me.PosiDb.zMultiLine = False
        Me.PosiDb.zNomeCampoField = "posi"
        Me.PosiDb.zNumDecimali = 0
        Me.PosiDb.zPriorita = 0
        Me.PosiDb.zRsData = ""
        Me.PosiDb.zTipo = GetType(Short)
        Me.PosiDb.zToolTipDescrizione = Nothing
        '
        'NLlottoScar
        '
        Me.NLlottoScar.BackColor = System.Drawing.Color.Transparent
        Me.NLlottoScar.Enabled = False
        Me.NLlottoScar.Location = New System.Drawing.Point(524, 124)
        Me.NLlottoScar.Name = "NLlottoScar"
        Me.NLlottoScar.Size = New System.Drawing.Size(100, 18)
        Me.NLlottoScar.TabIndex = 735
        Me.NLlottoScar.Value = ""
        Me.NLlottoScar.zAllineaDx = False
        Me.NLlottoScar.zCaption = "NLlottoScar"
        Me.NLlottoScar.zColoreBlu = False
        Me.NLlottoScar.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.NLlottoScar.zLunLabel = 60
        Me.NLlottoScar.zMaiuscolo = False
        Me.NLlottoScar.zMaxDecimali = -1
        Me.NLlottoScar.zMaxLength = 32767
        Me.NLlottoScar.zMultiLine = False
        Me.NLlottoScar.zNomeCampoField = ""
        Me.NLlottoScar.zNumDecimali = 0
        Me.NLlottoScar.zPriorita = 0
        Me.NLlottoScar.zRsData = "TaRigheCorpo"
        Me.NLlottoScar.zTipo = GetType(Short)
        Me.NLlottoScar.zToolTipDescrizione = Nothing
        '
        'pChiudiFrameQdaScar
        '
        Me.pChiudiFrameQdaScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiFrameQdaScar.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiFrameQdaScar.Location = New System.Drawing.Point(619, 10)
        Me.pChiudiFrameQdaScar.Name = "pChiudiFrameQdaScar"
        Me.pChiudiFrameQdaScar.Size = New System.Drawing.Size(22, 23)
        Me.pChiudiFrameQdaScar.TabIndex = 734
        Me.pChiudiFrameQdaScar.Text = "X"
        Me.pChiudiFrameQdaScar.UseVisualStyleBackColor = True
        '
        'NuovoScarico
        '
        Me.NuovoScarico.BackColor = System.Drawing.Color.Transparent
        Me.NuovoScarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.NuovoScarico.Location = New System.Drawing.Point(8, 121)
        Me.NuovoScarico.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.NuovoScarico.Name = "NuovoScarico"
        Me.NuovoScarico.Size = New System.Drawing.Size(192, 23)
        Me.NuovoScarico.TabIndex = 733
        Me.NuovoScarico.Value = ""
        Me.NuovoScarico.zAllineaDx = False
        Me.NuovoScarico.zCaption = "Nuovo scarico"
        Me.NuovoScarico.zColoreBlu = False
        Me.NuovoScarico.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NuovoScarico.zLunLabel = 130
        Me.NuovoScarico.zMaiuscolo = False
        Me.NuovoScarico.zMaxDecimali = -1
        Me.NuovoScarico.zMaxLength = 32767
        Me.NuovoScarico.zMultiLine = False
        Me.NuovoScarico.zNomeCampoField = Nothing
        Me.NuovoScarico.zNumDecimali = 2
        Me.NuovoScarico.zPriorita = 0
        Me.NuovoScarico.zRsData = ""
        Me.NuovoScarico.zTipo = GetType(Decimal)
        Me.NuovoScarico.zToolTipDescrizione = Nothing
        '
        'Fabbisogno
        '
        Me.Fabbisogno.BackColor = System.Drawing.Color.Transparent
        Me.Fabbisogno.Enabled = False
        Me.Fabbisogno.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Fabbisogno.Location = New System.Drawing.Point(8, 96)
        Me.Fabbisogno.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Fabbisogno.Name = "Fabbisogno"
        Me.Fabbisogno.Size = New System.Drawing.Size(192, 23)
        Me.Fabbisogno.TabIndex = 732
        Me.Fabbisogno.Value = ""
        Me.Fabbisogno.zAllineaDx = False
        Me.Fabbisogno.zCaption = "Fabbisogno"
        Me.Fabbisogno.zColoreBlu = False
        Me.Fabbisogno.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Fabbisogno.zLunLabel = 130
        Me.Fabbisogno.zMaiuscolo = False
        Me.Fabbisogno.zMaxDecimali = -1
        Me.Fabbisogno.zMaxLength = 32767
        Me.Fabbisogno.zMultiLine = False
        Me.Fabbisogno.zNomeCampoField = Nothing
        Me.Fabbisogno.zNumDecimali = 2
        Me.Fabbisogno.zPriorita = 0
        Me.Fabbisogno.zRsData = ""
        Me.Fabbisogno.zTipo = GetType(Decimal)
        Me.Fabbisogno.zToolTipDescrizione = Nothing
        '
        'pConfermaQdaScar
        '
        Me.pConfermaQdaScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaQdaScar.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaQdaScar.Location = New System.Drawing.Point(260, 121)
        Me.pConfermaQdaScar.Name = "pConfermaQdaScar"
        Me.pConfermaQdaScar.Size = New System.Drawing.Size(90, 23)
        Me.pConfermaQdaScar.TabIndex = 731
        Me.pConfermaQdaScar.Text = "Conferma"
        Me.pConfermaQdaScar.UseVisualStyleBackColor = True
        '
        'Rimanenza
        '
        Me.Rimanenza.BackColor = System.Drawing.Color.Transparent
        Me.Rimanenza.Enabled = False
        Me.Rimanenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Rimanenza.Location = New System.Drawing.Point(8, 71)
        Me.Rimanenza.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Rimanenza.Name = "Rimanenza"
        Me.Rimanenza.Size = New System.Drawing.Size(192, 23)
        Me.Rimanenza.TabIndex = 730
        Me.Rimanenza.Value = ""
        Me.Rimanenza.zAllineaDx = False
        Me.Rimanenza.zCaption = "Rimanenza"
        Me.Rimanenza.zColoreBlu = False
        Me.Rimanenza.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Rimanenza.zLunLabel = 130
        Me.Rimanenza.zMaiuscolo = False
        Me.Rimanenza.zMaxDecimali = -1
        Me.Rimanenza.zMaxLength = 32767
        Me.Rimanenza.zMultiLine = False
        Me.Rimanenza.zNomeCampoField = Nothing
        Me.Rimanenza.zNumDecimali = 2
        Me.Rimanenza.zPriorita = 0
        Me.Rimanenza.zRsData = ""
        Me.Rimanenza.zTipo = GetType(Decimal)
        Me.Rimanenza.zToolTipDescrizione = Nothing
        '
        'FrameAggiungiCodice
        '
        Me.FrameAggiungiCodice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameAggiungiCodice.Controls.Add(Me.LabelUmX)
        Me.FrameAggiungiCodice.Controls.Add(Me.CodiceX)
        Me.FrameAggiungiCodice.Controls.Add(Me.PosiDbX)
        Me.FrameAggiungiCodice.Controls.Add(Me.PchiudiFrameAggiungiCodice)
        Me.FrameAggiungiCodice.Controls.Add(Me.FabbisognoX)
        Me.FrameAggiungiCodice.Controls.Add(Me.pConfermaAggiungiCodice)
        Me.FrameAggiungiCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAggiungiCodice.Location = New System.Drawing.Point(173, 73)
        Me.FrameAggiungiCodice.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAggiungiCodice.Name = "FrameAggiungiCodice"
        Me.FrameAggiungiCodice.Size = New System.Drawing.Size(644, 90)
        Me.FrameAggiungiCodice.TabIndex = 744
        Me.FrameAggiungiCodice.zCaption = "Aggiungi codice non previsto in db"
        Me.FrameAggiungiCodice.zColore = System.Drawing.Color.Transparent
        Me.FrameAggiungiCodice.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameAggiungiCodice.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameAggiungiCodice.zSpessoreBordo = 1
        Me.FrameAggiungiCodice.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameAggiungiCodice.zTred = False
        '
        'LabelUmX
        '
        Me.LabelUmX.BackColor = System.Drawing.Color.Transparent
        Me.LabelUmX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUmX.Location = New System.Drawing.Point(91, 48)
        Me.LabelUmX.Name = "LabelUmX"
        Me.LabelUmX.Size = New System.Drawing.Size(34, 19)
        Me.LabelUmX.TabIndex = 740
        Me.LabelUmX.Text = "UM"
        Me.LabelUmX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CodiceX
        '
        Me.CodiceX.BackColor = System.Drawing.Color.Transparent
        Me.CodiceX.Location = New System.Drawing.Point(8, 17)
        Me.CodiceX.Name = "CodiceX"
        Me.CodiceX.Size = New System.Drawing.Size(580, 23)
        Me.CodiceX.TabIndex = 737
        Me.CodiceX.Value = ""
        Me.CodiceX.zAllineaDx = False
        Me.CodiceX.zCaption = "Codice"
        Me.CodiceX.zColoreBlu = False
        Me.CodiceX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodiceX.zEsceAncheSeNonEsiste = False
        Me.CodiceX.zEventoBinocolo = False
        Me.CodiceX.zINIfile = ""
        Me.CodiceX.zLunCod = 80
        Me.CodiceX.zLunLabel = 130
        Me.CodiceX.zMaiuscolo = True
        Me.CodiceX.zMaxLength = 32767
        Me.CodiceX.zNomeCampoDescr = "Descrizione"
        Me.CodiceX.zNomeCampoDescr1 = ""
        Me.CodiceX.zNomeCampoField = ""
        Me.CodiceX.zNomeCampoIngresso = "Cod"
        Me.CodiceX.zObbligatorio = False
        Me.CodiceX.zOrderBy = "Cod"
        Me.CodiceX.zOrdineDescrescente = False
        Me.CodiceX.zPriorita = 0
        Me.CodiceX.zRecordSource = "Select * from zCodiciRiga "
        Me.CodiceX.zRsData = ""
        Me.CodiceX.zSt = Nothing
        Me.CodiceX.zTipo = GetType(String)
        Me.CodiceX.zTitolo = "Anagrafica prodotti"
        Me.CodiceX.zToolTipDescrizione = Nothing
        Me.CodiceX.zTrePt = False
        '
        'PosiDbX
        '
        Me.PosiDbX.BackColor = System.Drawing.Color.Transparent
        Me.PosiDbX.Enabled = False
        Me.PosiDbX.Location = New System.Drawing.Point(548, 43)
        Me.PosiDbX.Name = "PosiDbX"
        Me.PosiDbX.Size = New System.Drawing.Size(75, 20)
        Me.PosiDbX.TabIndex = 736
        Me.PosiDbX.Value = ""
        Me.PosiDbX.zAllineaDx = True
        Me.PosiDbX.zCaption = "PosiDb"
        Me.PosiDbX.zColoreBlu = False
        Me.PosiDbX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.PosiDbX.zLunLabel = 40
        Me.PosiDbX.zMaiuscolo = False
        Me.PosiDbX.zMaxDecimali = -1
        Me.PosiDbX.zMaxLength = 32767
        Me.PosiDbX.zMultiLine = False
        Me.PosiDbX.zNomeCampoField = "posi"
        Me.PosiDbX.zNumDecimali = 0
        Me.PosiDbX.zPriorita = 0
        Me.PosiDbX.zRsData = ""
        Me.PosiDbX.zTipo = GetType(Short)
        Me.PosiDbX.zToolTipDescrizione = Nothing
        '
        'PchiudiFrameAggiungiCodice
        '
        Me.PchiudiFrameAggiungiCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PchiudiFrameAggiungiCodice.ForeColor = System.Drawing.Color.Blue
        Me.PchiudiFrameAggiungiCodice.Location = New System.Drawing.Point(619, 10)
        Me.PchiudiFrameAggiungiCodice.Name = "PchiudiFrameAggiungiCodice"
        Me.PchiudiFrameAggiungiCodice.Size = New System.Drawing.Size(22, 23)
        Me.PchiudiFrameAggiungiCodice.TabIndex = 734
        Me.PchiudiFrameAggiungiCodice.Text = "X"
        Me.PchiudiFrameAggiungiCodice.UseVisualStyleBackColor = True
        '
        'FabbisognoX
        '
        Me.FabbisognoX.BackColor = System.Drawing.Color.Transparent
        Me.FabbisognoX.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.FabbisognoX.Location = New System.Drawing.Point(8, 44)
        Me.FabbisognoX.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.FabbisognoX.Name = "FabbisognoX"
        Me.FabbisognoX.Size = New System.Drawing.Size(219, 23)
        Me.FabbisognoX.TabIndex = 732
        Me.FabbisognoX.Value = ""
        Me.FabbisognoX.zAllineaDx = False
        Me.FabbisognoX.zCaption = "Fabbisogno"
        Me.FabbisognoX.zColoreBlu = False
        Me.FabbisognoX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.FabbisognoX.zLunLabel = 130
        Me.FabbisognoX.zMaiuscolo = False
        Me.FabbisognoX.zMaxDecimali = -1
        Me.FabbisognoX.zMaxLength = 32767
        Me.FabbisognoX.zMultiLine = False
        Me.FabbisognoX.zNomeCampoField = Nothing
        Me.FabbisognoX.zNumDecimali = 2
        Me.FabbisognoX.zPriorita = 0
        Me.FabbisognoX.zRsData = ""
        Me.FabbisognoX.zTipo = GetType(Decimal)
        Me.FabbisognoX.zToolTipDescrizione = Nothing
        '
        'pConfermaAggiungiCodice
        '
        Me.pConfermaAggiungiCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaAggiungiCodice.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaAggiungiCodice.Location = New System.Drawing.Point(270, 56)
        Me.pConfermaAggiungiCodice.Name = "pConfermaAggiungiCodice"
        Me.pConfermaAggiungiCodice.Size = New System.Drawing.Size(90, 23)
        Me.pConfermaAggiungiCodice.TabIndex = 731
        Me.pConfermaAggiungiCodice.Text = "Conferma"
        Me.pConfermaAggiungiCodice.UseVisualStyleBackColor = True
        '
        'OptValPrezzoUltimoAcq
        '
        Me.OptValPrezzoUltimoAcq.AutoSize = True
        Me.OptValPrezzoUltimoAcq.Checked = True
        Me.OptValPrezzoUltimoAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoUltimoAcq.Location = New System.Drawing.Point(111, 471)
        Me.OptValPrezzoUltimoAcq.Name = "OptValPrezzoUltimoAcq"
        Me.OptValPrezzoUltimoAcq.Size = New System.Drawing.Size(48, 16)
        Me.OptValPrezzoUltimoAcq.TabIndex = 740
        Me.OptValPrezzoUltimoAcq.TabStop = True
        Me.OptValPrezzoUltimoAcq.Text = "ultimo"
        Me.OptValPrezzoUltimoAcq.UseVisualStyleBackColor = True
        Me.OptValPrezzoUltimoAcq.Visible = False
        '
        'OptValPrezzoAcqAnagrafica
        '
        Me.OptValPrezzoAcqAnagrafica.AutoSize = True
        Me.OptValPrezzoAcqAnagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoAcqAnagrafica.Location = New System.Drawing.Point(213, 471)
        Me.OptValPrezzoAcqAnagrafica.Name = "OptValPrezzoAcqAnagrafica"
        Me.OptValPrezzoAcqAnagrafica.Size = New System.Drawing.Size(66, 16)
        Me.OptValPrezzoAcqAnagrafica.TabIndex = 742
        Me.OptValPrezzoAcqAnagrafica.Text = "anagrafica"
        Me.OptValPrezzoAcqAnagrafica.UseVisualStyleBackColor = True
        Me.OptValPrezzoAcqAnagrafica.Visible = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label13.Location = New System.Drawing.Point(17, 462)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 31)
        Me.Label13.TabIndex = 743
        Me.Label13.Text = "valorizzazione al prezzo di acquisto:"
        Me.Label13.Visible = False
        Me.Label13.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'OptValPrezzoMedioAcq
        '
        Me.OptValPrezzoMedioAcq.AutoSize = True
        Me.OptValPrezzoMedioAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValPrezzoMedioAcq.Location = New System.Drawing.Point(159, 471)
        Me.OptValPrezzoMedioAcq.Name = "OptValPrezzoMedioAcq"
        Me.OptValPrezzoMedioAcq.Size = New System.Drawing.Size(48, 16)
        Me.OptValPrezzoMedioAcq.TabIndex = 741
        Me.OptValPrezzoMedioAcq.Text = "medio"
        Me.OptValPrezzoMedioAcq.UseVisualStyleBackColor = True
        Me.OptValPrezzoMedioAcq.Visible = False
        '
        'TotCosto
        '
        Me.TotCosto.BackColor = System.Drawing.Color.Transparent
        Me.TotCosto.Location = New System.Drawing.Point(292, 467)
        Me.TotCosto.Name = "TotCosto"
        Me.TotCosto.Size = New System.Drawing.Size(113, 23)
        Me.TotCosto.TabIndex = 739
        Me.TotCosto.Value = ""
        Me.TotCosto.Visible = False
        Me.TotCosto.zAllineaDx = False
        Me.TotCosto.zCaption = "Costo"
        Me.TotCosto.zColoreBlu = False
        Me.TotCosto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.TotCosto.zLunLabel = 40
        Me.TotCosto.zMaiuscolo = False
        Me.TotCosto.zMaxDecimali = 5
        Me.TotCosto.zMaxLength = 32767
        Me.TotCosto.zMultiLine = False
        Me.TotCosto.zNomeCampoField = ""
        Me.TotCosto.zNumDecimali = 4
        Me.TotCosto.zPriorita = 0
        Me.TotCosto.zRsData = "TaRigheDB"
        Me.TotCosto.zTipo = GetType(Decimal)
        Me.TotCosto.zToolTipDescrizione = Nothing
        '
        'pValorizzo
        '
        Me.pValorizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pValorizzo.ForeColor = System.Drawing.Color.Blue
        Me.pValorizzo.Location = New System.Drawing.Point(411, 467)
        Me.pValorizzo.Name = "pValorizzo"
        Me.pValorizzo.Size = New System.Drawing.Size(60, 25)
        Me.pValorizzo.TabIndex = 738
        Me.pValorizzo.Text = "Valorizzo"
        Me.pValorizzo.UseVisualStyleBackColor = True
        Me.pValorizzo.Visible = False
        '
        'pScaricoCodiceNonPrevisto
        '
        Me.pScaricoCodiceNonPrevisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pScaricoCodiceNonPrevisto.ForeColor = System.Drawing.Color.Blue
        Me.pScaricoCodiceNonPrevisto.Location = New System.Drawing.Point(719, 202)
        Me.pScaricoCodiceNonPrevisto.Name = "pScaricoCodiceNonPrevisto"
        Me.pScaricoCodiceNonPrevisto.Size = New System.Drawing.Size(102, 38)
        Me.pScaricoCodiceNonPrevisto.TabIndex = 737
        Me.pScaricoCodiceNonPrevisto.Text = "Scarico codice non previsto in db"
        Me.pScaricoCodiceNonPrevisto.UseVisualStyleBackColor = True
        Me.pScaricoCodiceNonPrevisto.Visible = False
        '
        'pScaricoAutomatico
        '
        Me.pScaricoAutomatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pScaricoAutomatico.ForeColor = System.Drawing.Color.Blue
        Me.pScaricoAutomatico.Location = New System.Drawing.Point(719, 107)
        Me.pScaricoAutomatico.Name = "pScaricoAutomatico"
        Me.pScaricoAutomatico.Size = New System.Drawing.Size(102, 59)
        Me.pScaricoAutomatico.TabIndex = 736
        Me.pScaricoAutomatico.Text = "Scarico automatico"
        Me.pScaricoAutomatico.UseVisualStyleBackColor = True
        '
        'pChiudiFrameScaricoComponenti
        '
        Me.pChiudiFrameScaricoComponenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiFrameScaricoComponenti.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiFrameScaricoComponenti.Location = New System.Drawing.Point(799, 10)
        Me.pChiudiFrameScaricoComponenti.Name = "pChiudiFrameScaricoComponenti"
        Me.pChiudiFrameScaricoComponenti.Size = New System.Drawing.Size(22, 23)
        Me.pChiudiFrameScaricoComponenti.TabIndex = 735
        Me.pChiudiFrameScaricoComponenti.Text = "X"
        Me.pChiudiFrameScaricoComponenti.UseVisualStyleBackColor = True
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.ForeColor = System.Drawing.Color.Blue
        Me.PChiudi.Location = New System.Drawing.Point(765, 461)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 31)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'LabelProdottoDiCuiScaricareLotti
        '
        Me.LabelProdottoDiCuiScaricareLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelProdottoDiCuiScaricareLotti.Location = New System.Drawing.Point(116, 194)
        Me.LabelProdottoDiCuiScaricareLotti.Name = "LabelProdottoDiCuiScaricareLotti"
        Me.LabelProdottoDiCuiScaricareLotti.Size = New System.Drawing.Size(589, 18)
        Me.LabelProdottoDiCuiScaricareLotti.TabIndex = 733
        Me.LabelProdottoDiCuiScaricareLotti.Text = "LabelProdottoDiCuiScaricareLotti"
        Me.LabelProdottoDiCuiScaricareLotti.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelProdottoDiCuiScaricareLotti.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'GrigliaRigheDB
        '
        Me.GrigliaRigheDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheDB.Location = New System.Drawing.Point(14, 5)
        Me.GrigliaRigheDB.Name = "GrigliaRigheDB"
        Me.GrigliaRigheDB.Size = New System.Drawing.Size(690, 188)
        Me.GrigliaRigheDB.TabIndex = 725
        Me.GrigliaRigheDB.zAbilitaCerca = True
        Me.GrigliaRigheDB.zAbilitaFiltra = False
        Me.GrigliaRigheDB.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheDB.zAlternateColor = False
        Me.GrigliaRigheDB.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheDB.zCaption = "Distinta base"
        Me.GrigliaRigheDB.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheDB.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheDB.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheDB.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheDB.ZOrderBy = "Posi"
        Me.GrigliaRigheDB.zOrdineDescrescente = False
        Me.GrigliaRigheDB.ZRecordSource = Nothing
        Me.GrigliaRigheDB.zSelezBluConAspRiga = True
        Me.GrigliaRigheDB.zSpessoreBordo = 0
        Me.GrigliaRigheDB.ZTabTemp = ""
        Me.GrigliaRigheDB.zTred = False
        Me.GrigliaRigheDB.zValoreIniziale = Nothing
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.ForeColor = System.Drawing.Color.Blue
        Me.Pconferma.Location = New System.Drawing.Point(523, 460)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(227, 32)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'GrigliaSelezLotti
        '
        Me.GrigliaSelezLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.Location = New System.Drawing.Point(12, 199)
        Me.GrigliaSelezLotti.Name = "GrigliaSelezLotti"
        Me.GrigliaSelezLotti.Size = New System.Drawing.Size(692, 132)
        Me.GrigliaSelezLotti.TabIndex = 727
        Me.GrigliaSelezLotti.zAbilitaCerca = True
        Me.GrigliaSelezLotti.zAbilitaFiltra = False
        Me.GrigliaSelezLotti.zAdattaColonneAlTitolo = False
        Me.GrigliaSelezLotti.zAlternateColor = False
        Me.GrigliaSelezLotti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaSelezLotti.zCaption = "Selezione lotti"
        Me.GrigliaSelezLotti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaSelezLotti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.zNomeCampoIngresso = Nothing
        Me.GrigliaSelezLotti.ZOrderBy = "Data"
        Me.GrigliaSelezLotti.zOrdineDescrescente = False
        Me.GrigliaSelezLotti.ZRecordSource = Nothing
        Me.GrigliaSelezLotti.zSelezBluConAspRiga = True
        Me.GrigliaSelezLotti.zSpessoreBordo = 0
        Me.GrigliaSelezLotti.ZTabTemp = ""
        Me.GrigliaSelezLotti.zTred = False
        Me.GrigliaSelezLotti.zValoreIniziale = Nothing
        '
        'GrigliaLottiSelezionati
        '
        Me.GrigliaLottiSelezionati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.Location = New System.Drawing.Point(12, 336)
        Me.GrigliaLottiSelezionati.Name = "GrigliaLottiSelezionati"
        Me.GrigliaLottiSelezionati.Size = New System.Drawing.Size(744, 115)
        Me.GrigliaLottiSelezionati.TabIndex = 732
        Me.GrigliaLottiSelezionati.zAbilitaCerca = True
        Me.GrigliaLottiSelezionati.zAbilitaFiltra = False
        Me.GrigliaLottiSelezionati.zAdattaColonneAlTitolo = False
        Me.GrigliaLottiSelezionati.zAlternateColor = False
        Me.GrigliaLottiSelezionati.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLottiSelezionati.zCaption = "Lotti selezionati"
        Me.GrigliaLottiSelezionati.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLottiSelezionati.zFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.zNomeCampoIngresso = Nothing
        Me.GrigliaLottiSelezionati.ZOrderBy = "PosiDb"
        Me.GrigliaLottiSelezionati.zOrdineDescrescente = False
        Me.GrigliaLottiSelezionati.ZRecordSource = Nothing
        Me.GrigliaLottiSelezionati.zSelezBluConAspRiga = True
        Me.GrigliaLottiSelezionati.zSpessoreBordo = 0
        Me.GrigliaLottiSelezionati.ZTabTemp = ""
        Me.GrigliaLottiSelezionati.zTred = False
        Me.GrigliaLottiSelezionati.zValoreIniziale = Nothing
        '
        'FrmScaricoDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(860, 629)
        Me.Controls.Add(Me.FramePrincipaleScaricoDB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmScaricoDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scarico componenti distinta base e carico produzione"
        Me.FramePrincipaleScaricoDB.ResumeLayout(False)
        Me.PanelProdottoDaCaricare.ResumeLayout(False)
        Me.PanelProdottoDaCaricare.PerformLayout()
        Me.PanelUmx.ResumeLayout(False)
        Me.FrameScaricoComponenti.ResumeLayout(False)
        Me.FrameScaricoComponenti.PerformLayout()
        Me.FrameScarico.ResumeLayout(False)
        Me.FrameAggiungiCodice.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents FramePrincipaleScaricoDB As BrariZa.Frame
    Friend WithEvents PanelProdottoDaCaricare As System.Windows.Forms.Panel
    Friend WithEvents CodiceConDB As BrariZa.Rt
    Friend WithEvents pProcedo As System.Windows.Forms.Button
    Friend WithEvents LblUnitaMisura As System.Windows.Forms.Label
    Friend WithEvents Quantita As BrariZa.iDatiText
    Friend WithEvents FrameScaricoComponenti As BrariZa.Frame
    Friend WithEvents pScaricoAutomatico As System.Windows.Forms.Button
    Friend WithEvents pChiudiFrameScaricoComponenti As System.Windows.Forms.Button
    Friend WithEvents LabelProdottoDiCuiScaricareLotti As BrariZa.Label
    Friend WithEvents GrigliaRigheDB As BrariZa.GrigliaX
    Friend WithEvents FrameScarico As BrariZa.Frame
    Friend WithEvents Lotto As BrariZa.iDatiText
    Friend WithEvents Codice As BrariZa.Rt
    Friend WithEvents PosiDb As BrariZa.iDatiText
    Friend WithEvents NLlottoScar As BrariZa.iDatiText
    Friend WithEvents pChiudiFrameQdaScar As System.Windows.Forms.Button
    Friend WithEvents NuovoScarico As BrariZa.iDatiText
    Friend WithEvents Fabbisogno As BrariZa.iDatiText
    Friend WithEvents pConfermaQdaScar As System.Windows.Forms.Button
    Friend WithEvents Rimanenza As BrariZa.iDatiText
    Friend WithEvents GrigliaSelezLotti As BrariZa.GrigliaX
    Friend WithEvents GrigliaLottiSelezionati As BrariZa.GrigliaX
    Friend WithEvents ArtlottoScar As BrariZa.iDatiText
    Friend WithEvents LottoInEntrata As BrariZa.iDatiText
    Friend WithEvents pScaricoCodiceNonPrevisto As System.Windows.Forms.Button
    Friend WithEvents pValorizzo As System.Windows.Forms.Button
    Friend WithEvents TotCosto As BrariZa.iDatiText
    Friend WithEvents OptValPrezzoUltimoAcq As System.Windows.Forms.RadioButton
    Friend WithEvents OptValPrezzoAcqAnagrafica As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As BrariZa.Label
    Friend WithEvents OptValPrezzoMedioAcq As System.Windows.Forms.RadioButton
    Friend WithEvents LabelUM As System.Windows.Forms.Label
    Friend WithEvents DtScad As BrariZa.iDatiText
    Friend WithEvents FrameAggiungiCodice As BrariZa.Frame
    Friend WithEvents LabelUmX As System.Windows.Forms.Label
    Friend WithEvents CodiceX As BrariZa.Rt
    Friend WithEvents PosiDbX As BrariZa.iDatiText
    Friend WithEvents PchiudiFrameAggiungiCodice As System.Windows.Forms.Button
    Friend WithEvents FabbisognoX As BrariZa.iDatiText
    Friend WithEvents pConfermaAggiungiCodice As System.Windows.Forms.Button
    Friend WithEvents pAggiungiCodice As System.Windows.Forms.Button
    Friend WithEvents AncheSenzaDB As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LbGeneraNLotto As System.Windows.Forms.Label
    Friend WithEvents PanelUmx As System.Windows.Forms.Panel
    Friend WithEvents PesoUmx As BrariZa.iDatiText
    Friend WithEvents ConvUmx As BrariZa.iDatiText
    Friend WithEvents QuantitaUmx As BrariZa.iDatiText
    Friend WithEvents Umx As BrariZa.iDatiText
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents IdTmpDb As BrariZa.iDatiText
    Friend WithEvents NuovoScaricoPrec As BrariZa.iDatiText
    Friend WithEvents IdSelezLotti As BrariZa.iDatiText
End Class
