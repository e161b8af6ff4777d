<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfrontoMovimentazionePeriodi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfrontoMovimentazionePeriodi))
        Me.AaData_A = New BrariZa.iDatiText()
        Me.DaData_A = New BrariZa.iDatiText()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pConferma = New BrariZa.Bottone(Me.components)
        Me.SoloCategoriaMag = New BrariZa.Rt()
        Me.SoloTipoDocX = New BrariZa.Rt()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.CS = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.TimeoutWebClient1 = New GeneralCls.TimeoutWebClient()
        Me.AaData_B = New BrariZa.iDatiText()
        Me.DaData_B = New BrariZa.iDatiText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CkMedesimoPeriodoAnnoPrec = New System.Windows.Forms.CheckBox()
        Me.OptTutto = New System.Windows.Forms.RadioButton()
        Me.OptImporti = New System.Windows.Forms.RadioButton()
        Me.OptQuantita = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'AaData_A
        '
        Me.AaData_A.BackColor = System.Drawing.Color.Transparent
        Me.AaData_A.Location = New System.Drawing.Point(40, 318)
        Me.AaData_A.Name = "AaData_A"
        Me.AaData_A.Size = New System.Drawing.Size(134, 24)
        Me.AaData_A.TabIndex = 14
        Me.AaData_A.Value = ""
        Me.AaData_A.zAllineaDx = False
        Me.AaData_A.zCaption = "Alla data"
        Me.AaData_A.zColoreBlu = False
        Me.AaData_A.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.AaData_A.zLunLabel = 70
        Me.AaData_A.zMaiuscolo = False
        Me.AaData_A.zMaxDecimali = -1
        Me.AaData_A.zMaxLength = 32767
        Me.AaData_A.zMultiLine = False
        Me.AaData_A.zNomeCampoField = "Dt"
        Me.AaData_A.zNumDecimali = 0
        Me.AaData_A.zPriorita = 0
        Me.AaData_A.zRsData = ""
        Me.AaData_A.zTipo = GetType(Date)
        Me.AaData_A.zToolTipDescrizione = Nothing
        '
        'DaData_A
        '
        Me.DaData_A.BackColor = System.Drawing.Color.Transparent
        Me.DaData_A.Location = New System.Drawing.Point(40, 293)
        Me.DaData_A.Name = "DaData_A"
        Me.DaData_A.Size = New System.Drawing.Size(134, 24)
        Me.DaData_A.TabIndex = 13
        Me.DaData_A.Value = ""
        Me.DaData_A.zAllineaDx = False
        Me.DaData_A.zCaption = "Dalla data"
        Me.DaData_A.zColoreBlu = False
        Me.DaData_A.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.DaData_A.zLunLabel = 70
        Me.DaData_A.zMaiuscolo = False
        Me.DaData_A.zMaxDecimali = -1
        Me.DaData_A.zMaxLength = 32767
        Me.DaData_A.zMultiLine = False
        Me.DaData_A.zNomeCampoField = "Dt"
        Me.DaData_A.zNumDecimali = 0
        Me.DaData_A.zPriorita = 0
        Me.DaData_A.zRsData = ""
        Me.DaData_A.zTipo = GetType(Date)
        Me.DaData_A.zToolTipDescrizione = Nothing
        '
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(43, 148)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.DaProdotto.TabIndex = 56
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.DaProdotto.zEsceAncheSeNonEsiste = False
        Me.DaProdotto.zEventoBinocolo = False
        Me.DaProdotto.zINIfile = ""
        Me.DaProdotto.zLunCod = 120
        Me.DaProdotto.zLunLabel = 110
        Me.DaProdotto.zMaiuscolo = True
        Me.DaProdotto.zMaxLength = 32767
        Me.DaProdotto.zNomeCampoDescr = "Descrizione"
        Me.DaProdotto.zNomeCampoDescr1 = ""
        Me.DaProdotto.zNomeCampoField = "conto"
        Me.DaProdotto.zNomeCampoIngresso = "cod"
        Me.DaProdotto.zObbligatorio = False
        Me.DaProdotto.zOrderBy = "cod"
        Me.DaProdotto.zOrdineDescrescente = False
        Me.DaProdotto.zPriorita = 0
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.DaProdotto.zRsData = ""
        Me.DaProdotto.zSt = Nothing
        Me.DaProdotto.zTipo = GetType(String)
        Me.DaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.DaProdotto.zToolTipDescrizione = Nothing
        Me.DaProdotto.zTrePt = False
        '
        'AaProdotto
        '
        Me.AaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.AaProdotto.Location = New System.Drawing.Point(43, 173)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.AaProdotto.TabIndex = 70
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.AaProdotto.zEsceAncheSeNonEsiste = False
        Me.AaProdotto.zEventoBinocolo = False
        Me.AaProdotto.zINIfile = ""
        Me.AaProdotto.zLunCod = 120
        Me.AaProdotto.zLunLabel = 110
        Me.AaProdotto.zMaiuscolo = True
        Me.AaProdotto.zMaxLength = 32767
        Me.AaProdotto.zNomeCampoDescr = "Descrizione"
        Me.AaProdotto.zNomeCampoDescr1 = ""
        Me.AaProdotto.zNomeCampoField = "conto"
        Me.AaProdotto.zNomeCampoIngresso = "cod"
        Me.AaProdotto.zObbligatorio = False
        Me.AaProdotto.zOrderBy = "cod"
        Me.AaProdotto.zOrdineDescrescente = False
        Me.AaProdotto.zPriorita = 0
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.AaProdotto.zRsData = ""
        Me.AaProdotto.zSt = Nothing
        Me.AaProdotto.zTipo = GetType(String)
        Me.AaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.AaProdotto.zToolTipDescrizione = Nothing
        Me.AaProdotto.zTrePt = False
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
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(110, 150)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pConferma
        '
        Me.pConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma.ForeColor = System.Drawing.Color.Blue
        Me.pConferma.Image = CType(resources.GetObject("pConferma.Image"), System.Drawing.Image)
        Me.pConferma.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma.Location = New System.Drawing.Point(162, 418)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(153, 33)
        Me.pConferma.TabIndex = 531
        Me.pConferma.Text = "Conferma"
        Me.pConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma.UseVisualStyleBackColor = True
        Me.pConferma.zTipo = BrariZa.Bottone.TipiBottone.AGGIORNA
        Me.pConferma.zTred = False
        '
        'SoloCategoriaMag
        '
        Me.SoloCategoriaMag.BackColor = System.Drawing.Color.Transparent
        Me.SoloCategoriaMag.Location = New System.Drawing.Point(42, 199)
        Me.SoloCategoriaMag.Name = "SoloCategoriaMag"
        Me.SoloCategoriaMag.Size = New System.Drawing.Size(538, 23)
        Me.SoloCategoriaMag.TabIndex = 717
        Me.SoloCategoriaMag.Value = ""
        Me.SoloCategoriaMag.zAllineaDx = False
        Me.SoloCategoriaMag.zCaption = "Solo categoria"
        Me.SoloCategoriaMag.zColoreBlu = False
        Me.SoloCategoriaMag.zDimensione = BrariZa.Varie.Dimensioni.X9
        Me.SoloCategoriaMag.zEsceAncheSeNonEsiste = False
        Me.SoloCategoriaMag.zEventoBinocolo = True
        Me.SoloCategoriaMag.zINIfile = ""
        Me.SoloCategoriaMag.zLunCod = 120
        Me.SoloCategoriaMag.zLunLabel = 110
        Me.SoloCategoriaMag.zMaiuscolo = True
        Me.SoloCategoriaMag.zMaxLength = 32767
        Me.SoloCategoriaMag.zNomeCampoDescr = "DescrizioneEstesa"
        Me.SoloCategoriaMag.zNomeCampoDescr1 = ""
        Me.SoloCategoriaMag.zNomeCampoField = ""
        Me.SoloCategoriaMag.zNomeCampoIngresso = "CodFiglio"
        Me.SoloCategoriaMag.zObbligatorio = False
        Me.SoloCategoriaMag.zOrderBy = "CodFiglio"
        Me.SoloCategoriaMag.zOrdineDescrescente = False
        Me.SoloCategoriaMag.zPriorita = 0
        Me.SoloCategoriaMag.zRecordSource = "Select * from zCategorieMag"
        Me.SoloCategoriaMag.zRsData = ""
        Me.SoloCategoriaMag.zSt = Nothing
        Me.SoloCategoriaMag.zTipo = GetType(String)
        Me.SoloCategoriaMag.zTitolo = "Ricerca"
        Me.SoloCategoriaMag.zToolTipDescrizione = Nothing
        Me.SoloCategoriaMag.zTrePt = False
        '
        'SoloTipoDocX
        '
        Me.SoloTipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDocX.Location = New System.Drawing.Point(37, 78)
        Me.SoloTipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDocX.Name = "SoloTipoDocX"
        Me.SoloTipoDocX.Size = New System.Drawing.Size(544, 23)
        Me.SoloTipoDocX.TabIndex = 725
        Me.SoloTipoDocX.Value = ""
        Me.SoloTipoDocX.zAllineaDx = False
        Me.SoloTipoDocX.zCaption = "Tipo documento"
        Me.SoloTipoDocX.zColoreBlu = False
        Me.SoloTipoDocX.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.SoloTipoDocX.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDocX.zEventoBinocolo = False
        Me.SoloTipoDocX.zINIfile = ""
        Me.SoloTipoDocX.zLunCod = 40
        Me.SoloTipoDocX.zLunLabel = 110
        Me.SoloTipoDocX.zMaiuscolo = True
        Me.SoloTipoDocX.zMaxLength = 32767
        Me.SoloTipoDocX.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDocX.zNomeCampoDescr1 = ""
        Me.SoloTipoDocX.zNomeCampoField = ""
        Me.SoloTipoDocX.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDocX.zObbligatorio = False
        Me.SoloTipoDocX.zOrderBy = "cod"
        Me.SoloTipoDocX.zOrdineDescrescente = False
        Me.SoloTipoDocX.zPriorita = 0
        Me.SoloTipoDocX.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDocX.zRsData = ""
        Me.SoloTipoDocX.zSt = Nothing
        Me.SoloTipoDocX.zTipo = GetType(String)
        Me.SoloTipoDocX.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.SoloTipoDocX.zToolTipDescrizione = Nothing
        Me.SoloTipoDocX.zTrePt = False
        '
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = False
        Me.DataInizioMovMag.Location = New System.Drawing.Point(355, 12)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(226, 20)
        Me.DataInizioMovMag.TabIndex = 724
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.Visible = False
        Me.DataInizioMovMag.zAllineaDx = False
        Me.DataInizioMovMag.zCaption = "data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zColoreBlu = False
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.X2
        Me.DataInizioMovMag.zLunLabel = 185
        Me.DataInizioMovMag.zMaiuscolo = False
        Me.DataInizioMovMag.zMaxDecimali = -1
        Me.DataInizioMovMag.zMaxLength = 32767
        Me.DataInizioMovMag.zMultiLine = False
        Me.DataInizioMovMag.zNomeCampoField = "Dt"
        Me.DataInizioMovMag.zNumDecimali = 0
        Me.DataInizioMovMag.zPriorita = 0
        Me.DataInizioMovMag.zRsData = ""
        Me.DataInizioMovMag.zTipo = GetType(Date)
        Me.DataInizioMovMag.zToolTipDescrizione = Nothing
        '
        'CS
        '
        Me.CS.BackColor = System.Drawing.SystemColors.Control
        Me.CS.Location = New System.Drawing.Point(38, 96)
        Me.CS.Name = "CS"
        Me.CS.Size = New System.Drawing.Size(290, 46)
        Me.CS.TabIndex = 726
        Me.CS.Value = ""
        Me.CS.zAllineaDx = False
        Me.CS.zCaption = "Movimentazione magazzino"
        Me.CS.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.CS.zLunLabel = 110
        Me.CS.zNomeCampoField = ""
        Me.CS.zPriorita = 3
        Me.CS.zRecordSource = "select cod,descrizione from CS"
        Me.CS.zRsData = ""
        Me.CS.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(194, 243)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(387, 23)
        Me.Conto.TabIndex = 736
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 90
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(43, 233)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(150, 41)
        Me.CFP.TabIndex = 735
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo cliente o fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.CFP.zLunLabel = 110
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'TimeoutWebClient1
        '
        Me.TimeoutWebClient1.BaseAddress = ""
        Me.TimeoutWebClient1.CachePolicy = Nothing
        Me.TimeoutWebClient1.Credentials = Nothing
        Me.TimeoutWebClient1.Encoding = CType(resources.GetObject("TimeoutWebClient1.Encoding"), System.Text.Encoding)
        Me.TimeoutWebClient1.Headers = CType(resources.GetObject("TimeoutWebClient1.Headers"), System.Net.WebHeaderCollection)
        Me.TimeoutWebClient1.QueryString = CType(resources.GetObject("TimeoutWebClient1.QueryString"), System.Collections.Specialized.NameValueCollection)
        Me.TimeoutWebClient1.Timeout = 60000
        Me.TimeoutWebClient1.UseDefaultCredentials = False
        '
        'AaData_B
        '
        Me.AaData_B.BackColor = System.Drawing.Color.Transparent
        Me.AaData_B.Location = New System.Drawing.Point(193, 318)
        Me.AaData_B.Name = "AaData_B"
        Me.AaData_B.Size = New System.Drawing.Size(130, 24)
        Me.AaData_B.TabIndex = 739
        Me.AaData_B.Value = ""
        Me.AaData_B.zAllineaDx = False
        Me.AaData_B.zCaption = "Alla data"
        Me.AaData_B.zColoreBlu = False
        Me.AaData_B.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.AaData_B.zLunLabel = 70
        Me.AaData_B.zMaiuscolo = False
        Me.AaData_B.zMaxDecimali = -1
        Me.AaData_B.zMaxLength = 32767
        Me.AaData_B.zMultiLine = False
        Me.AaData_B.zNomeCampoField = "Dt"
        Me.AaData_B.zNumDecimali = 0
        Me.AaData_B.zPriorita = 0
        Me.AaData_B.zRsData = ""
        Me.AaData_B.zTipo = GetType(Date)
        Me.AaData_B.zToolTipDescrizione = Nothing
        '
        'DaData_B
        '
        Me.DaData_B.BackColor = System.Drawing.Color.Transparent
        Me.DaData_B.Location = New System.Drawing.Point(193, 293)
        Me.DaData_B.Name = "DaData_B"
        Me.DaData_B.Size = New System.Drawing.Size(130, 24)
        Me.DaData_B.TabIndex = 738
        Me.DaData_B.Value = ""
        Me.DaData_B.zAllineaDx = False
        Me.DaData_B.zCaption = "Dalla data"
        Me.DaData_B.zColoreBlu = False
        Me.DaData_B.zDimensione = BrariZa.Varie.Dimensioni.X10
        Me.DaData_B.zLunLabel = 70
        Me.DaData_B.zMaiuscolo = False
        Me.DaData_B.zMaxDecimali = -1
        Me.DaData_B.zMaxLength = 32767
        Me.DaData_B.zMultiLine = False
        Me.DaData_B.zNomeCampoField = "Dt"
        Me.DaData_B.zNumDecimali = 0
        Me.DaData_B.zPriorita = 0
        Me.DaData_B.zRsData = ""
        Me.DaData_B.zTipo = GetType(Date)
        Me.DaData_B.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(107, 274)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 740
        Me.Label1.Text = "Periodo A"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(258, 274)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 741
        Me.Label2.Text = "Periodo  B"
        '
        'CkMedesimoPeriodoAnnoPrec
        '
        Me.CkMedesimoPeriodoAnnoPrec.AutoSize = True
        Me.CkMedesimoPeriodoAnnoPrec.Location = New System.Drawing.Point(329, 309)
        Me.CkMedesimoPeriodoAnnoPrec.Name = "CkMedesimoPeriodoAnnoPrec"
        Me.CkMedesimoPeriodoAnnoPrec.Size = New System.Drawing.Size(230, 17)
        Me.CkMedesimoPeriodoAnnoPrec.TabIndex = 743
        Me.CkMedesimoPeriodoAnnoPrec.Text = "Periodo B = anno precedente del periodo A"
        Me.CkMedesimoPeriodoAnnoPrec.UseVisualStyleBackColor = True
        '
        'OptTutto
        '
        Me.OptTutto.AutoSize = True
        Me.OptTutto.Checked = True
        Me.OptTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutto.Location = New System.Drawing.Point(162, 363)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(192, 17)
        Me.OptTutto.TabIndex = 747
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "sia quantità che importi movimentati"
        Me.OptTutto.UseVisualStyleBackColor = True
        '
        'OptImporti
        '
        Me.OptImporti.AutoSize = True
        Me.OptImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImporti.Location = New System.Drawing.Point(162, 395)
        Me.OptImporti.Name = "OptImporti"
        Me.OptImporti.Size = New System.Drawing.Size(114, 17)
        Me.OptImporti.TabIndex = 746
        Me.OptImporti.Text = "importi movimentati"
        Me.OptImporti.UseVisualStyleBackColor = True
        '
        'OptQuantita
        '
        Me.OptQuantita.AutoSize = True
        Me.OptQuantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptQuantita.Location = New System.Drawing.Point(162, 379)
        Me.OptQuantita.Name = "OptQuantita"
        Me.OptQuantita.Size = New System.Drawing.Size(126, 17)
        Me.OptQuantita.TabIndex = 745
        Me.OptQuantita.Text = "quantità movimentate"
        Me.OptQuantita.UseVisualStyleBackColor = True
        '
        'ConfrontoMovimentazionePeriodi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.SoloCategoriaMag)
        Me.Controls.Add(Me.OptTutto)
        Me.Controls.Add(Me.OptImporti)
        Me.Controls.Add(Me.OptQuantita)
        Me.Controls.Add(Me.CkMedesimoPeriodoAnnoPrec)
        Me.Controls.Add(Me.DaData_B)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AaData_B)
        Me.Controls.Add(Me.AaData_A)
        Me.Controls.Add(Me.DaData_A)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.SoloTipoDocX)
        Me.Controls.Add(Me.CS)
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.pConferma)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaProdotto)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ConfrontoMovimentazionePeriodi"
        Me.Text = "Confronto per prodotto fatturato e movimentazione con periodi precedenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData_A As BrariZa.iDatiText
    Friend WithEvents DaData_A As BrariZa.iDatiText
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pConferma As BrariZa.Bottone
    Friend WithEvents SoloCategoriaMag As BrariZa.Rt
    Friend WithEvents SoloTipoDocX As BrariZa.Rt
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents CS As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents TimeoutWebClient1 As GeneralCls.TimeoutWebClient
    Friend WithEvents AaData_B As BrariZa.iDatiText
    Friend WithEvents DaData_B As BrariZa.iDatiText
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CkMedesimoPeriodoAnnoPrec As System.Windows.Forms.CheckBox
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents OptImporti As System.Windows.Forms.RadioButton
    Friend WithEvents OptQuantita As System.Windows.Forms.RadioButton
End Class
