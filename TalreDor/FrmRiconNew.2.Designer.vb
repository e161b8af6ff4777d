Partial Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRiconNew))
        Me.PEsportaCsv = New System.Windows.Forms.Button()
        Me.RipristinaOrdinamento = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.NomeFileDaBanca = New System.Windows.Forms.Label()
        Me.pCollegamentoAutoimatico = New System.Windows.Forms.Button()
        Me.LabelAvanzamento = New System.Windows.Forms.Label()
        Me.pRefreshRicon = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelDescrConto = New System.Windows.Forms.Label()
        Me.pCollegaRicon = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pRefreshRegCont = New System.Windows.Forms.Button()
        Me.LbConto = New System.Windows.Forms.Label()
        Me.LbIban = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.LabelApert = New BrariZa.LabelMultiLine()
        Me.AaData = New BrariZa.iDatiText()
        Me.pDeselezTuttoRegCont = New System.Windows.Forms.Button()
        Me.pDeselezTuttoRicon = New System.Windows.Forms.Button()
        Me.pVerifContropNonEsistenti = New System.Windows.Forms.Button()
        Me.pUtilita = New System.Windows.Forms.Button()
        Me.PanelLicenza = New System.Windows.Forms.Panel()
        Me.pChiudiPanelLicenza = New System.Windows.Forms.Button()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.GrigliaRegCont = New BrariZa.GrigliaX()
        Me.pNuovaRegistrazione = New System.Windows.Forms.Button()
        Me.pForzaRicon1 = New System.Windows.Forms.Button()
        Me.pForzaRicon2 = New System.Windows.Forms.Button()
        Me.pCercaRegContCorrispondente = New System.Windows.Forms.Button()
        Me.pCercaMovBanCorrispondente = New System.Windows.Forms.Button()
        Me.OptMovBanNoRicon = New System.Windows.Forms.RadioButton()
        Me.OptMovBanRicon = New System.Windows.Forms.RadioButton()
        Me.OptMovBanTutto = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.OptRegContNoRicon = New System.Windows.Forms.RadioButton()
        Me.OptRegContRicon = New System.Windows.Forms.RadioButton()
        Me.OptRegContTutto = New System.Windows.Forms.RadioButton()
        Me.FrameUtilita = New BrariZa.Frame()
        Me.pSelezioneFile = New System.Windows.Forms.Button()
        Me.pChiudi = New System.Windows.Forms.Button()
        Me.TipoImportRicon = New BrariZa.Rt()
        Me.CkMinuscolo = New System.Windows.Forms.CheckBox()
        Me.pEliminoMovBanc = New System.Windows.Forms.Button()
        Me.pEliminoColleg = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GrigliaFilesImport = New BrariZa.GrigliaX()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Banca = New BrariZa.Rt()
        Me.FrameMovSel = New BrariZa.Frame()
        Me.LbNassegno = New BrariZa.Label(Me.components)
        Me.LbCauCbi = New BrariZa.Label(Me.components)
        Me.LbDtReg = New BrariZa.Label(Me.components)
        Me.LbImporto = New BrariZa.Label(Me.components)
        Me.LbDescrMov = New BrariZa.Label(Me.components)
        Me.TotQuadratura = New BrariZa.McTotali()
        Me.SaldoInizReg = New BrariZa.McTotali()
        Me.TotMovSel = New BrariZa.McTotali()
        Me.TotRegSel = New BrariZa.McTotali()
        Me.TotMovNoColl = New BrariZa.McTotali()
        Me.TotMovColl = New BrariZa.McTotali()
        Me.SaldoMov = New BrariZa.McTotali()
        Me.SaldoReg = New BrariZa.McTotali()
        Me.TotRegNoColl = New BrariZa.McTotali()
        Me.TotRegColl = New BrariZa.McTotali()
        Me.GrigliaRicon = New BrariZa.GrigliaX()
        Me.FrameInserisciSaldo = New BrariZa.Frame()
        Me.IdRicon = New BrariZa.iDatiText()
        Me.pConfermaSaldo = New System.Windows.Forms.Button()
        Me.Saldo = New BrariZa.iDatiText()
        Me.DtSaldo = New BrariZa.iDatiText()
        Me.pChiudiSaldo = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.PanelLicenza.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FrameUtilita.SuspendLayout()
        Me.FrameMovSel.SuspendLayout()
        Me.FrameInserisciSaldo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PEsportaCsv
        '
        Me.PEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEsportaCsv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PEsportaCsv.Location = New System.Drawing.Point(539, 163)
        Me.PEsportaCsv.Name = "PEsportaCsv"
        Me.PEsportaCsv.Size = New System.Drawing.Size(154, 25)
        Me.PEsportaCsv.TabIndex = 519
        Me.PEsportaCsv.Text = "esporta su file csv (xls)"
        Me.PEsportaCsv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PEsportaCsv.UseVisualStyleBackColor = True
        Me.PEsportaCsv.Visible = False
        '
        'RipristinaOrdinamento
        '
        Me.RipristinaOrdinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RipristinaOrdinamento.Location = New System.Drawing.Point(539, 139)
        Me.RipristinaOrdinamento.Name = "RipristinaOrdinamento"
        Me.RipristinaOrdinamento.Size = New System.Drawing.Size(125, 22)
        Me.RipristinaOrdinamento.TabIndex = 520
        Me.RipristinaOrdinamento.Text = "ripristina ordinamento righe"
        Me.RipristinaOrdinamento.UseVisualStyleBackColor = True
        Me.RipristinaOrdinamento.Visible = False
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pStampa.Location = New System.Drawing.Point(539, 194)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(75, 25)
        Me.pStampa.TabIndex = 522
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.Visible = False
        '
        'NomeFileDaBanca
        '
        Me.NomeFileDaBanca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NomeFileDaBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileDaBanca.Location = New System.Drawing.Point(55, 199)
        Me.NomeFileDaBanca.Name = "NomeFileDaBanca"
        Me.NomeFileDaBanca.Size = New System.Drawing.Size(358, 49)
        Me.NomeFileDaBanca.TabIndex = 530
        Me.NomeFileDaBanca.Text = "NomeFileDaBanca"
        Me.NomeFileDaBanca.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NomeFileDaBanca.Visible = False
        '
        'pCollegamentoAutoimatico
        '
        Me.pCollegamentoAutoimatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollegamentoAutoimatico.Location = New System.Drawing.Point(539, 226)
        Me.pCollegamentoAutoimatico.Name = "pCollegamentoAutoimatico"
        Me.pCollegamentoAutoimatico.Size = New System.Drawing.Size(138, 22)
        Me.pCollegamentoAutoimatico.TabIndex = 1
        Me.pCollegamentoAutoimatico.Text = "Collegamento automatico"
        Me.pCollegamentoAutoimatico.UseVisualStyleBackColor = True
        Me.pCollegamentoAutoimatico.Visible = False
        '
        'LabelAvanzamento
        '
        Me.LabelAvanzamento.AutoSize = True
        Me.LabelAvanzamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelAvanzamento.Location = New System.Drawing.Point(55, 257)
        Me.LabelAvanzamento.Name = "LabelAvanzamento"
        Me.LabelAvanzamento.Size = New System.Drawing.Size(98, 13)
        Me.LabelAvanzamento.TabIndex = 531
        Me.LabelAvanzamento.Text = "LabelAvanzamento"
        Me.LabelAvanzamento.Visible = False
        '
        'pRefreshRicon
        '
        Me.pRefreshRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRefreshRicon.Location = New System.Drawing.Point(457, 597)
        Me.pRefreshRicon.Name = "pRefreshRicon"
        Me.pRefreshRicon.Size = New System.Drawing.Size(43, 20)
        Me.pRefreshRicon.TabIndex = 533
        Me.pRefreshRicon.Text = "refresh"
        Me.pRefreshRicon.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(7, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 20)
        Me.Label1.TabIndex = 537
        Me.Label1.Text = "Movimenti bancari importati"
        '
        'LabelDescrConto
        '
        Me.LabelDescrConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrConto.Location = New System.Drawing.Point(794, 12)
        Me.LabelDescrConto.Name = "LabelDescrConto"
        Me.LabelDescrConto.Size = New System.Drawing.Size(234, 19)
        Me.LabelDescrConto.TabIndex = 542
        Me.LabelDescrConto.Text = "LabelDescrConto"
        Me.LabelDescrConto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pCollegaRicon
        '
        Me.pCollegaRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollegaRicon.ForeColor = System.Drawing.Color.Blue
        Me.pCollegaRicon.Location = New System.Drawing.Point(278, 658)
        Me.pCollegaRicon.Name = "pCollegaRicon"
        Me.pCollegaRicon.Size = New System.Drawing.Size(455, 35)
        Me.pCollegaRicon.TabIndex = 555
        Me.pCollegaRicon.Text = " Riconcilia"
        Me.pCollegaRicon.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(512, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(262, 20)
        Me.Label4.TabIndex = 557
        Me.Label4.Text = "Registrazioni contabili già effettuate"
        '
        'pRefreshRegCont
        '
        Me.pRefreshRegCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRefreshRegCont.Location = New System.Drawing.Point(1174, 600)
        Me.pRefreshRegCont.Name = "pRefreshRegCont"
        Me.pRefreshRegCont.Size = New System.Drawing.Size(50, 20)
        Me.pRefreshRegCont.TabIndex = 558
        Me.pRefreshRegCont.Text = "refresh"
        Me.pRefreshRegCont.UseVisualStyleBackColor = True
        '
        'LbConto
        '
        Me.LbConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbConto.Location = New System.Drawing.Point(741, 12)
        Me.LbConto.Name = "LbConto"
        Me.LbConto.Size = New System.Drawing.Size(60, 19)
        Me.LbConto.TabIndex = 564
        Me.LbConto.Text = "LbConto"
        Me.LbConto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbIban
        '
        Me.LbIban.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbIban.Location = New System.Drawing.Point(1021, 12)
        Me.LbIban.Name = "LbIban"
        Me.LbIban.Size = New System.Drawing.Size(203, 18)
        Me.LbIban.TabIndex = 565
        Me.LbIban.Text = "LbIban"
        Me.LbIban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.EscludoChiusure)
        Me.Panel2.Controls.Add(Me.DaData)
        Me.Panel2.Controls.Add(Me.EsercizioContabileX)
        Me.Panel2.Controls.Add(Me.LabelChius)
        Me.Panel2.Controls.Add(Me.LabelApert)
        Me.Panel2.Controls.Add(Me.AaData)
        Me.Panel2.Location = New System.Drawing.Point(874, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(342, 31)
        Me.Panel2.TabIndex = 570
        '
        'EscludoChiusure
        '
        Me.EscludoChiusure.BackColor = System.Drawing.Color.Transparent
        Me.EscludoChiusure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EscludoChiusure.Location = New System.Drawing.Point(469, 8)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(67, 30)
        Me.EscludoChiusure.TabIndex = 526
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.Visible = False
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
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
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Enabled = False
        Me.DaData.Location = New System.Drawing.Point(211, 8)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(67, 18)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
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
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 3)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(206, 29)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.EsercizioContabileX.zLunLabel = 50
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(345, 6)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(87, 28)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.Visible = False
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        Me.LabelChius.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(345, 6)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(231, 28)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.Visible = False
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
        Me.LabelApert.zText = "LabelApert"
        Me.LabelApert.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(278, 8)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(61, 18)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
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
        'pDeselezTuttoRegCont
        '
        Me.pDeselezTuttoRegCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDeselezTuttoRegCont.ForeColor = System.Drawing.Color.Black
        Me.pDeselezTuttoRegCont.Location = New System.Drawing.Point(516, 600)
        Me.pDeselezTuttoRegCont.Name = "pDeselezTuttoRegCont"
        Me.pDeselezTuttoRegCont.Size = New System.Drawing.Size(86, 20)
        Me.pDeselezTuttoRegCont.TabIndex = 573
        Me.pDeselezTuttoRegCont.Text = "Deseleziona tutto"
        Me.pDeselezTuttoRegCont.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pDeselezTuttoRegCont.UseVisualStyleBackColor = True
        '
        'pDeselezTuttoRicon
        '
        Me.pDeselezTuttoRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDeselezTuttoRicon.ForeColor = System.Drawing.Color.Black
        Me.pDeselezTuttoRicon.Location = New System.Drawing.Point(11, 596)
        Me.pDeselezTuttoRicon.Name = "pDeselezTuttoRicon"
        Me.pDeselezTuttoRicon.Size = New System.Drawing.Size(86, 20)
        Me.pDeselezTuttoRicon.TabIndex = 574
        Me.pDeselezTuttoRicon.Text = "Deseleziona tutto"
        Me.pDeselezTuttoRicon.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pDeselezTuttoRicon.UseVisualStyleBackColor = True
        '
        'pVerifContropNonEsistenti
        '
        Me.pVerifContropNonEsistenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVerifContropNonEsistenti.ForeColor = System.Drawing.Color.Black
        Me.pVerifContropNonEsistenti.Location = New System.Drawing.Point(1003, 600)
        Me.pVerifContropNonEsistenti.Name = "pVerifContropNonEsistenti"
        Me.pVerifContropNonEsistenti.Size = New System.Drawing.Size(139, 21)
        Me.pVerifContropNonEsistenti.TabIndex = 575
        Me.pVerifContropNonEsistenti.Text = "Verifica non riconciliabili"
        Me.pVerifContropNonEsistenti.UseVisualStyleBackColor = True
        '
        'pUtilita
        '
        Me.pUtilita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pUtilita.ForeColor = System.Drawing.Color.Blue
        Me.pUtilita.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pUtilita.Location = New System.Drawing.Point(92, 8)
        Me.pUtilita.Name = "pUtilita"
        Me.pUtilita.Size = New System.Drawing.Size(217, 24)
        Me.pUtilita.TabIndex = 0
        Me.pUtilita.Text = "Importazione file ed Utilità"
        Me.pUtilita.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pUtilita.UseVisualStyleBackColor = True
        '
        'PanelLicenza
        '
        Me.PanelLicenza.BackColor = System.Drawing.Color.Moccasin
        Me.PanelLicenza.Controls.Add(Me.pChiudiPanelLicenza)
        Me.PanelLicenza.Controls.Add(Me.InfoLicN1)
        Me.PanelLicenza.Location = New System.Drawing.Point(521, 278)
        Me.PanelLicenza.Name = "PanelLicenza"
        Me.PanelLicenza.Size = New System.Drawing.Size(480, 170)
        Me.PanelLicenza.TabIndex = 598
        '
        'pChiudiPanelLicenza
        '
        Me.pChiudiPanelLicenza.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiPanelLicenza.Location = New System.Drawing.Point(445, 3)
        Me.pChiudiPanelLicenza.Name = "pChiudiPanelLicenza"
        Me.pChiudiPanelLicenza.Size = New System.Drawing.Size(18, 23)
        Me.pChiudiPanelLicenza.TabIndex = 598
        Me.pChiudiPanelLicenza.Text = "X"
        Me.pChiudiPanelLicenza.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(12, 26)
        Me.InfoLicN1.Margin = New System.Windows.Forms.Padding(27, 37, 27, 37)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(453, 57)
        Me.InfoLicN1.TabIndex = 597
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen" & _
    "..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GrigliaRegCont
        '
        Me.GrigliaRegCont.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.Location = New System.Drawing.Point(513, 103)
        Me.GrigliaRegCont.Name = "GrigliaRegCont"
        Me.GrigliaRegCont.Size = New System.Drawing.Size(711, 520)
        Me.GrigliaRegCont.TabIndex = 556
        Me.GrigliaRegCont.zAbilitaCerca = False
        Me.GrigliaRegCont.zAbilitaFiltra = True
        Me.GrigliaRegCont.zAdattaColonneAlTitolo = True
        Me.GrigliaRegCont.zAlternateColor = False
        Me.GrigliaRegCont.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRegCont.zCaption = ""
        Me.GrigliaRegCont.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrigliaRegCont.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.zNomeCampoIngresso = Nothing
        Me.GrigliaRegCont.ZOrderBy = Nothing
        Me.GrigliaRegCont.zOrdineDescrescente = False
        Me.GrigliaRegCont.ZRecordSource = Nothing
        Me.GrigliaRegCont.zSelezBluConAspRiga = False
        Me.GrigliaRegCont.zSpessoreBordo = CType(0, Short)
        Me.GrigliaRegCont.ZTabTemp = ""
        Me.GrigliaRegCont.zTred = False
        Me.GrigliaRegCont.zValoreIniziale = Nothing
        '
        'pNuovaRegistrazione
        '
        Me.pNuovaRegistrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pNuovaRegistrazione.ForeColor = System.Drawing.Color.Blue
        Me.pNuovaRegistrazione.Location = New System.Drawing.Point(342, 621)
        Me.pNuovaRegistrazione.Name = "pNuovaRegistrazione"
        Me.pNuovaRegistrazione.Size = New System.Drawing.Size(162, 23)
        Me.pNuovaRegistrazione.TabIndex = 568
        Me.pNuovaRegistrazione.Text = "Registra in contabilità" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.pNuovaRegistrazione.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pNuovaRegistrazione.UseVisualStyleBackColor = True
        '
        'pForzaRicon1
        '
        Me.pForzaRicon1.Enabled = False
        Me.pForzaRicon1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pForzaRicon1.ForeColor = System.Drawing.Color.Blue
        Me.pForzaRicon1.Location = New System.Drawing.Point(310, 668)
        Me.pForzaRicon1.Name = "pForzaRicon1"
        Me.pForzaRicon1.Size = New System.Drawing.Size(35, 18)
        Me.pForzaRicon1.TabIndex = 599
        Me.pForzaRicon1.TabStop = False
        Me.pForzaRicon1.Text = "forza"
        Me.pForzaRicon1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pForzaRicon1.UseVisualStyleBackColor = True
        '
        'pForzaRicon2
        '
        Me.pForzaRicon2.Enabled = False
        Me.pForzaRicon2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pForzaRicon2.ForeColor = System.Drawing.Color.Blue
        Me.pForzaRicon2.Location = New System.Drawing.Point(674, 667)
        Me.pForzaRicon2.Margin = New System.Windows.Forms.Padding(0)
        Me.pForzaRicon2.Name = "pForzaRicon2"
        Me.pForzaRicon2.Size = New System.Drawing.Size(35, 18)
        Me.pForzaRicon2.TabIndex = 600
        Me.pForzaRicon2.Text = "forza"
        Me.pForzaRicon2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pForzaRicon2.UseVisualStyleBackColor = True
        '
        'pCercaRegContCorrispondente
        '
        Me.pCercaRegContCorrispondente.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCercaRegContCorrispondente.ForeColor = System.Drawing.Color.Blue
        Me.pCercaRegContCorrispondente.Location = New System.Drawing.Point(711, 667)
        Me.pCercaRegContCorrispondente.Name = "pCercaRegContCorrispondente"
        Me.pCercaRegContCorrispondente.Size = New System.Drawing.Size(13, 18)
        Me.pCercaRegContCorrispondente.TabIndex = 601
        Me.pCercaRegContCorrispondente.Text = "cercaRegContCorrispondente"
        Me.pCercaRegContCorrispondente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pCercaRegContCorrispondente.UseVisualStyleBackColor = True
        Me.pCercaRegContCorrispondente.Visible = False
        '
        'pCercaMovBanCorrispondente
        '
        Me.pCercaMovBanCorrispondente.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCercaMovBanCorrispondente.ForeColor = System.Drawing.Color.Blue
        Me.pCercaMovBanCorrispondente.Location = New System.Drawing.Point(296, 668)
        Me.pCercaMovBanCorrispondente.Name = "pCercaMovBanCorrispondente"
        Me.pCercaMovBanCorrispondente.Size = New System.Drawing.Size(13, 18)
        Me.pCercaMovBanCorrispondente.TabIndex = 602
        Me.pCercaMovBanCorrispondente.Text = "cercaMovBanCorrispondente"
        Me.pCercaMovBanCorrispondente.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pCercaMovBanCorrispondente.UseVisualStyleBackColor = True
        Me.pCercaMovBanCorrispondente.Visible = False
        '
        'OptMovBanNoRicon
        '
        Me.OptMovBanNoRicon.AutoSize = True
        Me.OptMovBanNoRicon.Location = New System.Drawing.Point(48, 1)
        Me.OptMovBanNoRicon.Name = "OptMovBanNoRicon"
        Me.OptMovBanNoRicon.Size = New System.Drawing.Size(92, 17)
        Me.OptMovBanNoRicon.TabIndex = 603
        Me.OptMovBanNoRicon.Text = "non riconciliati"
        Me.OptMovBanNoRicon.UseVisualStyleBackColor = True
        '
        'OptMovBanRicon
        '
        Me.OptMovBanRicon.AutoSize = True
        Me.OptMovBanRicon.Location = New System.Drawing.Point(140, 1)
        Me.OptMovBanRicon.Name = "OptMovBanRicon"
        Me.OptMovBanRicon.Size = New System.Drawing.Size(71, 17)
        Me.OptMovBanRicon.TabIndex = 604
        Me.OptMovBanRicon.Text = "riconciliati"
        Me.OptMovBanRicon.UseVisualStyleBackColor = True
        '
        'OptMovBanTutto
        '
        Me.OptMovBanTutto.AutoSize = True
        Me.OptMovBanTutto.Location = New System.Drawing.Point(3, 1)
        Me.OptMovBanTutto.Name = "OptMovBanTutto"
        Me.OptMovBanTutto.Size = New System.Drawing.Size(46, 17)
        Me.OptMovBanTutto.TabIndex = 605
        Me.OptMovBanTutto.Text = "tutto"
        Me.OptMovBanTutto.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OptMovBanNoRicon)
        Me.Panel1.Controls.Add(Me.OptMovBanRicon)
        Me.Panel1.Controls.Add(Me.OptMovBanTutto)
        Me.Panel1.Location = New System.Drawing.Point(296, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(210, 21)
        Me.Panel1.TabIndex = 606
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.OptRegContNoRicon)
        Me.Panel4.Controls.Add(Me.OptRegContRicon)
        Me.Panel4.Controls.Add(Me.OptRegContTutto)
        Me.Panel4.Location = New System.Drawing.Point(1010, 83)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(210, 21)
        Me.Panel4.TabIndex = 607
        '
        'OptRegContNoRicon
        '
        Me.OptRegContNoRicon.AutoSize = True
        Me.OptRegContNoRicon.Location = New System.Drawing.Point(48, 1)
        Me.OptRegContNoRicon.Name = "OptRegContNoRicon"
        Me.OptRegContNoRicon.Size = New System.Drawing.Size(92, 17)
        Me.OptRegContNoRicon.TabIndex = 603
        Me.OptRegContNoRicon.TabStop = True
        Me.OptRegContNoRicon.Text = "non riconciliati"
        Me.OptRegContNoRicon.UseVisualStyleBackColor = True
        '
        'OptRegContRicon
        '
        Me.OptRegContRicon.AutoSize = True
        Me.OptRegContRicon.Location = New System.Drawing.Point(140, 1)
        Me.OptRegContRicon.Name = "OptRegContRicon"
        Me.OptRegContRicon.Size = New System.Drawing.Size(71, 17)
        Me.OptRegContRicon.TabIndex = 604
        Me.OptRegContRicon.TabStop = True
        Me.OptRegContRicon.Text = "riconciliati"
        Me.OptRegContRicon.UseVisualStyleBackColor = True
        '
        'OptRegContTutto
        '
        Me.OptRegContTutto.AutoSize = True
        Me.OptRegContTutto.Location = New System.Drawing.Point(3, 1)
        Me.OptRegContTutto.Name = "OptRegContTutto"
        Me.OptRegContTutto.Size = New System.Drawing.Size(46, 17)
        Me.OptRegContTutto.TabIndex = 605
        Me.OptRegContTutto.Text = "tutto"
        Me.OptRegContTutto.UseVisualStyleBackColor = True
        '
        'FrameUtilita
        '
        Me.FrameUtilita.Controls.Add(Me.pSelezioneFile)
        Me.FrameUtilita.Controls.Add(Me.pChiudi)
        Me.FrameUtilita.Controls.Add(Me.TipoImportRicon)
        Me.FrameUtilita.Controls.Add(Me.CkMinuscolo)
        Me.FrameUtilita.Controls.Add(Me.pEliminoMovBanc)
        Me.FrameUtilita.Controls.Add(Me.pEliminoColleg)
        Me.FrameUtilita.Controls.Add(Me.Label6)
        Me.FrameUtilita.Controls.Add(Me.GrigliaFilesImport)
        Me.FrameUtilita.Controls.Add(Me.Label3)
        Me.FrameUtilita.Controls.Add(Me.Label7)
        Me.FrameUtilita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameUtilita.Location = New System.Drawing.Point(24, 146)
        Me.FrameUtilita.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameUtilita.Name = "FrameUtilita"
        Me.FrameUtilita.Size = New System.Drawing.Size(468, 353)
        Me.FrameUtilita.TabIndex = 590
        Me.FrameUtilita.zCaption = "Importazione file ed Utilità"
        Me.FrameUtilita.zColore = System.Drawing.Color.Transparent
        Me.FrameUtilita.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameUtilita.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameUtilita.zSpessoreBordo = CType(1, Short)
        Me.FrameUtilita.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameUtilita.zTred = False
        '
        'pSelezioneFile
        '
        Me.pSelezioneFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezioneFile.ForeColor = System.Drawing.Color.Blue
        Me.pSelezioneFile.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pSelezioneFile.Location = New System.Drawing.Point(351, 48)
        Me.pSelezioneFile.Name = "pSelezioneFile"
        Me.pSelezioneFile.Size = New System.Drawing.Size(106, 24)
        Me.pSelezioneFile.TabIndex = 529
        Me.pSelezioneFile.Text = "Seleziona file"
        Me.pSelezioneFile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSelezioneFile.UseVisualStyleBackColor = True
        '
        'pChiudi
        '
        Me.pChiudi.ForeColor = System.Drawing.Color.Blue
        Me.pChiudi.Location = New System.Drawing.Point(447, 7)
        Me.pChiudi.Name = "pChiudi"
        Me.pChiudi.Size = New System.Drawing.Size(18, 23)
        Me.pChiudi.TabIndex = 595
        Me.pChiudi.Text = "X"
        Me.pChiudi.UseVisualStyleBackColor = True
        '
        'TipoImportRicon
        '
        Me.TipoImportRicon.BackColor = System.Drawing.Color.Transparent
        Me.TipoImportRicon.Location = New System.Drawing.Point(16, 49)
        Me.TipoImportRicon.Name = "TipoImportRicon"
        Me.TipoImportRicon.Size = New System.Drawing.Size(329, 20)
        Me.TipoImportRicon.TabIndex = 602
        Me.TipoImportRicon.Value = ""
        Me.TipoImportRicon.zAllineaDx = False
        Me.TipoImportRicon.zCaption = "Tipo file"
        Me.TipoImportRicon.zColoreBlu = False
        Me.TipoImportRicon.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.TipoImportRicon.zEsceAncheSeNonEsiste = False
        Me.TipoImportRicon.zEventoBinocolo = False
        Me.TipoImportRicon.zINIfile = ""
        Me.TipoImportRicon.zLunCod = 60
        Me.TipoImportRicon.zLunLabel = 50
        Me.TipoImportRicon.zMaiuscolo = True
        Me.TipoImportRicon.zMaxLength = 32767
        Me.TipoImportRicon.zNomeCampoDescr = "descrizione"
        Me.TipoImportRicon.zNomeCampoDescr1 = ""
        Me.TipoImportRicon.zNomeCampoField = ""
        Me.TipoImportRicon.zNomeCampoIngresso = "cod"
        Me.TipoImportRicon.zObbligatorio = False
        Me.TipoImportRicon.zOrderBy = "utente"
        Me.TipoImportRicon.zOrdineDescrescente = False
        Me.TipoImportRicon.zPriorita = 0
        Me.TipoImportRicon.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='Ricon'"
        Me.TipoImportRicon.zRsData = ""
        Me.TipoImportRicon.zSt = Nothing
        Me.TipoImportRicon.zTipo = GetType(String)
        Me.TipoImportRicon.zTitolo = "Tipo file importazione dati per riconciliazione bancaria"
        Me.TipoImportRicon.zToolTipDescrizione = Nothing
        Me.TipoImportRicon.zTrePt = False
        '
        'CkMinuscolo
        '
        Me.CkMinuscolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkMinuscolo.Location = New System.Drawing.Point(351, 31)
        Me.CkMinuscolo.Name = "CkMinuscolo"
        Me.CkMinuscolo.Size = New System.Drawing.Size(105, 14)
        Me.CkMinuscolo.TabIndex = 601
        Me.CkMinuscolo.Text = "descr. in minuscolo"
        Me.CkMinuscolo.UseVisualStyleBackColor = True
        '
        'pEliminoMovBanc
        '
        Me.pEliminoMovBanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEliminoMovBanc.ForeColor = System.Drawing.Color.Blue
        Me.pEliminoMovBanc.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pEliminoMovBanc.Location = New System.Drawing.Point(204, 316)
        Me.pEliminoMovBanc.Name = "pEliminoMovBanc"
        Me.pEliminoMovBanc.Size = New System.Drawing.Size(166, 24)
        Me.pEliminoMovBanc.TabIndex = 590
        Me.pEliminoMovBanc.Text = "Elimino tutti i movimenti bancari"
        Me.pEliminoMovBanc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEliminoMovBanc.UseVisualStyleBackColor = True
        '
        'pEliminoColleg
        '
        Me.pEliminoColleg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEliminoColleg.ForeColor = System.Drawing.Color.Blue
        Me.pEliminoColleg.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pEliminoColleg.Location = New System.Drawing.Point(36, 316)
        Me.pEliminoColleg.Name = "pEliminoColleg"
        Me.pEliminoColleg.Size = New System.Drawing.Size(166, 24)
        Me.pEliminoColleg.TabIndex = 591
        Me.pEliminoColleg.Text = "Elimino tutti i collegamenti"
        Me.pEliminoColleg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEliminoColleg.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(10, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(394, 26)
        Me.Label6.TabIndex = 597
        Me.Label6.Text = "elimina tutto"
        '
        'GrigliaFilesImport
        '
        Me.GrigliaFilesImport.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFilesImport.Location = New System.Drawing.Point(23, 133)
        Me.GrigliaFilesImport.Name = "GrigliaFilesImport"
        Me.GrigliaFilesImport.Size = New System.Drawing.Size(392, 146)
        Me.GrigliaFilesImport.TabIndex = 593
        Me.GrigliaFilesImport.zAbilitaCerca = False
        Me.GrigliaFilesImport.zAbilitaFiltra = False
        Me.GrigliaFilesImport.zAdattaColonneAlTitolo = True
        Me.GrigliaFilesImport.zAlternateColor = False
        Me.GrigliaFilesImport.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaFilesImport.zCaption = ""
        Me.GrigliaFilesImport.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaFilesImport.zFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFilesImport.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFilesImport.zNomeCampoIngresso = Nothing
        Me.GrigliaFilesImport.ZOrderBy = ""
        Me.GrigliaFilesImport.zOrdineDescrescente = False
        Me.GrigliaFilesImport.ZRecordSource = Nothing
        Me.GrigliaFilesImport.zSelezBluConAspRiga = True
        Me.GrigliaFilesImport.zSpessoreBordo = CType(0, Short)
        Me.GrigliaFilesImport.ZTabTemp = ""
        Me.GrigliaFilesImport.zTred = False
        Me.GrigliaFilesImport.zValoreIniziale = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(10, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(448, 37)
        Me.Label3.TabIndex = 594
        Me.Label3.Text = "doppio click per eliminare collegamenti o movimenti bancari relativi ad un singolo" & _
    " file importato"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(12, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(247, 18)
        Me.Label7.TabIndex = 598
        Me.Label7.Text = "importa movimenti bancari"
        '
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(318, 10)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(359, 23)
        Me.Banca.TabIndex = 563
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "Banca"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.X0002_Titolo
        Me.Banca.zEsceAncheSeNonEsiste = False
        Me.Banca.zEventoBinocolo = False
        Me.Banca.zINIfile = ""
        Me.Banca.zLunCod = 50
        Me.Banca.zLunLabel = 50
        Me.Banca.zMaiuscolo = True
        Me.Banca.zMaxLength = 32767
        Me.Banca.zNomeCampoDescr = "Descrizione"
        Me.Banca.zNomeCampoDescr1 = ""
        Me.Banca.zNomeCampoField = ""
        Me.Banca.zNomeCampoIngresso = "Cod"
        Me.Banca.zObbligatorio = False
        Me.Banca.zOrderBy = "Cod"
        Me.Banca.zOrdineDescrescente = False
        Me.Banca.zPriorita = 0
        Me.Banca.zRecordSource = "select * from zbanche"
        Me.Banca.zRsData = ""
        Me.Banca.zSt = Nothing
        Me.Banca.zTipo = GetType(String)
        Me.Banca.zTitolo = ""
        Me.Banca.zToolTipDescrizione = Nothing
        Me.Banca.zTrePt = False
        '
        'FrameMovSel
        '
        Me.FrameMovSel.Controls.Add(Me.LbNassegno)
        Me.FrameMovSel.Controls.Add(Me.LbCauCbi)
        Me.FrameMovSel.Controls.Add(Me.LbDtReg)
        Me.FrameMovSel.Controls.Add(Me.LbImporto)
        Me.FrameMovSel.Controls.Add(Me.LbDescrMov)
        Me.FrameMovSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMovSel.ForeColor = System.Drawing.Color.Blue
        Me.FrameMovSel.Location = New System.Drawing.Point(169, 454)
        Me.FrameMovSel.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameMovSel.Name = "FrameMovSel"
        Me.FrameMovSel.Size = New System.Drawing.Size(167, 85)
        Me.FrameMovSel.TabIndex = 596
        Me.FrameMovSel.Visible = False
        Me.FrameMovSel.zCaption = "movimento bancario selezionato"
        Me.FrameMovSel.zColore = System.Drawing.Color.Transparent
        Me.FrameMovSel.zColoreLabel = System.Drawing.Color.Black
        Me.FrameMovSel.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMovSel.zSpessoreBordo = CType(1, Short)
        Me.FrameMovSel.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameMovSel.zTred = False
        '
        'LbNassegno
        '
        Me.LbNassegno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbNassegno.Location = New System.Drawing.Point(68, 68)
        Me.LbNassegno.Name = "LbNassegno"
        Me.LbNassegno.Size = New System.Drawing.Size(77, 15)
        Me.LbNassegno.TabIndex = 596
        Me.LbNassegno.Text = "LbNassegno"
        Me.LbNassegno.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbNassegno.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        '
        'LbCauCbi
        '
        Me.LbCauCbi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbCauCbi.Location = New System.Drawing.Point(43, 12)
        Me.LbCauCbi.Name = "LbCauCbi"
        Me.LbCauCbi.Size = New System.Drawing.Size(41, 13)
        Me.LbCauCbi.TabIndex = 595
        Me.LbCauCbi.Text = "LbCauCbi"
        Me.LbCauCbi.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        '
        'LbDtReg
        '
        Me.LbDtReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbDtReg.Location = New System.Drawing.Point(71, 12)
        Me.LbDtReg.Name = "LbDtReg"
        Me.LbDtReg.Size = New System.Drawing.Size(73, 13)
        Me.LbDtReg.TabIndex = 592
        Me.LbDtReg.Text = "LbDtReg"
        Me.LbDtReg.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbDtReg.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        '
        'LbImporto
        '
        Me.LbImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbImporto.Location = New System.Drawing.Point(67, 30)
        Me.LbImporto.Name = "LbImporto"
        Me.LbImporto.Size = New System.Drawing.Size(77, 15)
        Me.LbImporto.TabIndex = 593
        Me.LbImporto.Text = "LbImporto"
        Me.LbImporto.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbImporto.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        '
        'LbDescrMov
        '
        Me.LbDescrMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbDescrMov.Location = New System.Drawing.Point(4, 45)
        Me.LbDescrMov.Name = "LbDescrMov"
        Me.LbDescrMov.Size = New System.Drawing.Size(141, 20)
        Me.LbDescrMov.TabIndex = 594
        Me.LbDescrMov.Text = "LbDescrMov"
        Me.LbDescrMov.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LbDescrMov.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        '
        'TotQuadratura
        '
        Me.TotQuadratura.Location = New System.Drawing.Point(12, 621)
        Me.TotQuadratura.Name = "TotQuadratura"
        Me.TotQuadratura.Size = New System.Drawing.Size(200, 20)
        Me.TotQuadratura.TabIndex = 588
        Me.TotQuadratura.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotQuadratura.zCaption = "Quadratura c/c"
        Me.TotQuadratura.zDimensione = BrariZa.Varie.Dimensioni.X0002_Titolo
        Me.TotQuadratura.ZLarghezza = 200
        Me.TotQuadratura.zMaschera = "#,###,##0.00"
        Me.TotQuadratura.zNoBordo = True
        '
        'SaldoInizReg
        '
        Me.SaldoInizReg.Location = New System.Drawing.Point(1070, 680)
        Me.SaldoInizReg.Name = "SaldoInizReg"
        Me.SaldoInizReg.Size = New System.Drawing.Size(150, 16)
        Me.SaldoInizReg.TabIndex = 587
        Me.SaldoInizReg.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoInizReg.Visible = False
        Me.SaldoInizReg.zCaption = "Saldo iniz.        "
        Me.SaldoInizReg.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.SaldoInizReg.ZLarghezza = 150
        Me.SaldoInizReg.zMaschera = "#,###,##0.00"
        Me.SaldoInizReg.zNoBordo = True
        '
        'TotMovSel
        '
        Me.TotMovSel.Location = New System.Drawing.Point(347, 667)
        Me.TotMovSel.Name = "TotMovSel"
        Me.TotMovSel.Size = New System.Drawing.Size(80, 20)
        Me.TotMovSel.TabIndex = 585
        Me.TotMovSel.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotMovSel.zCaption = "Selezionato X"
        Me.TotMovSel.zDimensione = BrariZa.Varie.Dimensioni.X0002_Titolo
        Me.TotMovSel.ZLarghezza = 80
        Me.TotMovSel.zMaschera = "#,###,##0.00"
        Me.TotMovSel.zNoBordo = True
        '
        'TotRegSel
        '
        Me.TotRegSel.Location = New System.Drawing.Point(588, 667)
        Me.TotRegSel.Name = "TotRegSel"
        Me.TotRegSel.Size = New System.Drawing.Size(80, 20)
        Me.TotRegSel.TabIndex = 580
        Me.TotRegSel.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRegSel.zCaption = ""
        Me.TotRegSel.zDimensione = BrariZa.Varie.Dimensioni.X0002_Titolo
        Me.TotRegSel.ZLarghezza = 80
        Me.TotRegSel.zMaschera = "#,###,##0.00"
        Me.TotRegSel.zNoBordo = True
        '
        'TotMovNoColl
        '
        Me.TotMovNoColl.Location = New System.Drawing.Point(12, 638)
        Me.TotMovNoColl.Name = "TotMovNoColl"
        Me.TotMovNoColl.Size = New System.Drawing.Size(200, 20)
        Me.TotMovNoColl.TabIndex = 584
        Me.TotMovNoColl.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotMovNoColl.zCaption = "Non riconciliato"
        Me.TotMovNoColl.zDimensione = BrariZa.Varie.Dimensioni.X0002_Titolo
        Me.TotMovNoColl.ZLarghezza = 200
        Me.TotMovNoColl.zMaschera = "#,###,##0.00"
        Me.TotMovNoColl.zNoBordo = True
        '
        'TotMovColl
        '
        Me.TotMovColl.Location = New System.Drawing.Point(29, 687)
        Me.TotMovColl.Name = "TotMovColl"
        Me.TotMovColl.Size = New System.Drawing.Size(150, 16)
        Me.TotMovColl.TabIndex = 583
        Me.TotMovColl.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotMovColl.Visible = False
        Me.TotMovColl.zCaption = "Riconciliato"
        Me.TotMovColl.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.TotMovColl.ZLarghezza = 150
        Me.TotMovColl.zMaschera = "#,###,##0.00"
        Me.TotMovColl.zNoBordo = True
        '
        'SaldoMov
        '
        Me.SaldoMov.Location = New System.Drawing.Point(29, 673)
        Me.SaldoMov.Name = "SaldoMov"
        Me.SaldoMov.Size = New System.Drawing.Size(150, 16)
        Me.SaldoMov.TabIndex = 582
        Me.SaldoMov.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoMov.Visible = False
        Me.SaldoMov.zCaption = "Saldo"
        Me.SaldoMov.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.SaldoMov.ZLarghezza = 150
        Me.SaldoMov.zMaschera = "#,###,##0.00"
        Me.SaldoMov.zNoBordo = True
        '
        'SaldoReg
        '
        Me.SaldoReg.Location = New System.Drawing.Point(1070, 697)
        Me.SaldoReg.Name = "SaldoReg"
        Me.SaldoReg.Size = New System.Drawing.Size(150, 16)
        Me.SaldoReg.TabIndex = 578
        Me.SaldoReg.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoReg.Visible = False
        Me.SaldoReg.zCaption = "Saldo finale         "
        Me.SaldoReg.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.SaldoReg.ZLarghezza = 150
        Me.SaldoReg.zMaschera = "#,###,##0.00"
        Me.SaldoReg.zNoBordo = True
        '
        'TotRegNoColl
        '
        Me.TotRegNoColl.Location = New System.Drawing.Point(1070, 646)
        Me.TotRegNoColl.Name = "TotRegNoColl"
        Me.TotRegNoColl.Size = New System.Drawing.Size(150, 16)
        Me.TotRegNoColl.TabIndex = 577
        Me.TotRegNoColl.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRegNoColl.Visible = False
        Me.TotRegNoColl.zCaption = "Non riconcilato"
        Me.TotRegNoColl.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.TotRegNoColl.ZLarghezza = 150
        Me.TotRegNoColl.zMaschera = "#,###,##0.00"
        Me.TotRegNoColl.zNoBordo = True
        '
        'TotRegColl
        '
        Me.TotRegColl.Location = New System.Drawing.Point(1070, 664)
        Me.TotRegColl.Name = "TotRegColl"
        Me.TotRegColl.Size = New System.Drawing.Size(150, 16)
        Me.TotRegColl.TabIndex = 576
        Me.TotRegColl.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRegColl.Visible = False
        Me.TotRegColl.zCaption = "Riconcilato       "
        Me.TotRegColl.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.TotRegColl.ZLarghezza = 150
        Me.TotRegColl.zMaschera = "#,###,##0.00"
        Me.TotRegColl.zNoBordo = True
        '
        'GrigliaRicon
        '
        Me.GrigliaRicon.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.Location = New System.Drawing.Point(10, 103)
        Me.GrigliaRicon.Name = "GrigliaRicon"
        Me.GrigliaRicon.Size = New System.Drawing.Size(494, 516)
        Me.GrigliaRicon.TabIndex = 999
        Me.GrigliaRicon.zAbilitaCerca = False
        Me.GrigliaRicon.zAbilitaFiltra = True
        Me.GrigliaRicon.zAdattaColonneAlTitolo = True
        Me.GrigliaRicon.zAlternateColor = False
        Me.GrigliaRicon.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRicon.zCaption = ""
        Me.GrigliaRicon.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrigliaRicon.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.zNomeCampoIngresso = Nothing
        Me.GrigliaRicon.ZOrderBy = Nothing
        Me.GrigliaRicon.zOrdineDescrescente = False
        Me.GrigliaRicon.ZRecordSource = Nothing
        Me.GrigliaRicon.zSelezBluConAspRiga = False
        Me.GrigliaRicon.zSpessoreBordo = CType(0, Short)
        Me.GrigliaRicon.ZTabTemp = ""
        Me.GrigliaRicon.zTred = False
        Me.GrigliaRicon.zValoreIniziale = Nothing
        '
        'FrameInserisciSaldo
        '
        Me.FrameInserisciSaldo.Controls.Add(Me.IdRicon)
        Me.FrameInserisciSaldo.Controls.Add(Me.pConfermaSaldo)
        Me.FrameInserisciSaldo.Controls.Add(Me.Saldo)
        Me.FrameInserisciSaldo.Controls.Add(Me.DtSaldo)
        Me.FrameInserisciSaldo.Controls.Add(Me.pChiudiSaldo)
        Me.FrameInserisciSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameInserisciSaldo.Location = New System.Drawing.Point(40, 522)
        Me.FrameInserisciSaldo.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameInserisciSaldo.Name = "FrameInserisciSaldo"
        Me.FrameInserisciSaldo.Size = New System.Drawing.Size(421, 46)
        Me.FrameInserisciSaldo.TabIndex = 1000
        Me.FrameInserisciSaldo.zCaption = "Inserimento saldo"
        Me.FrameInserisciSaldo.zColore = System.Drawing.Color.Transparent
        Me.FrameInserisciSaldo.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameInserisciSaldo.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameInserisciSaldo.zSpessoreBordo = CType(1, Short)
        Me.FrameInserisciSaldo.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameInserisciSaldo.zTred = False
        '
        'IdRicon
        '
        Me.IdRicon.BackColor = System.Drawing.Color.Transparent
        Me.IdRicon.Enabled = False
        Me.IdRicon.Location = New System.Drawing.Point(373, 7)
        Me.IdRicon.Name = "IdRicon"
        Me.IdRicon.Size = New System.Drawing.Size(44, 20)
        Me.IdRicon.TabIndex = 599
        Me.IdRicon.Value = ""
        Me.IdRicon.zAllineaDx = False
        Me.IdRicon.zCaption = "IdRicon"
        Me.IdRicon.zColoreBlu = False
        Me.IdRicon.zDimensione = BrariZa.Varie.Dimensioni.X01_Standard
        Me.IdRicon.zLunLabel = 0
        Me.IdRicon.zMaiuscolo = False
        Me.IdRicon.zMaxDecimali = -1
        Me.IdRicon.zMaxLength = 32767
        Me.IdRicon.zMultiLine = False
        Me.IdRicon.zNomeCampoField = Nothing
        Me.IdRicon.zNumDecimali = 2
        Me.IdRicon.zPriorita = 0
        Me.IdRicon.zRsData = ""
        Me.IdRicon.zTipo = GetType(Short)
        Me.IdRicon.zToolTipDescrizione = Nothing
        '
        'pConfermaSaldo
        '
        Me.pConfermaSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaSaldo.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaSaldo.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pConfermaSaldo.Location = New System.Drawing.Point(275, 15)
        Me.pConfermaSaldo.Name = "pConfermaSaldo"
        Me.pConfermaSaldo.Size = New System.Drawing.Size(68, 24)
        Me.pConfermaSaldo.TabIndex = 598
        Me.pConfermaSaldo.Text = "Conferma"
        Me.pConfermaSaldo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pConfermaSaldo.UseVisualStyleBackColor = True
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Location = New System.Drawing.Point(8, 16)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(137, 20)
        Me.Saldo.TabIndex = 597
        Me.Saldo.Value = ""
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "Importo saldo"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.Saldo.zLunLabel = 70
        Me.Saldo.zMaiuscolo = False
        Me.Saldo.zMaxDecimali = -1
        Me.Saldo.zMaxLength = 32767
        Me.Saldo.zMultiLine = False
        Me.Saldo.zNomeCampoField = Nothing
        Me.Saldo.zNumDecimali = 2
        Me.Saldo.zPriorita = 0
        Me.Saldo.zRsData = ""
        Me.Saldo.zTipo = GetType(Decimal)
        Me.Saldo.zToolTipDescrizione = Nothing
        '
        'DtSaldo
        '
        Me.DtSaldo.BackColor = System.Drawing.Color.Transparent
        Me.DtSaldo.Location = New System.Drawing.Point(149, 16)
        Me.DtSaldo.Name = "DtSaldo"
        Me.DtSaldo.Size = New System.Drawing.Size(121, 20)
        Me.DtSaldo.TabIndex = 596
        Me.DtSaldo.Value = ""
        Me.DtSaldo.zAllineaDx = False
        Me.DtSaldo.zCaption = "Data saldo"
        Me.DtSaldo.zColoreBlu = False
        Me.DtSaldo.zDimensione = BrariZa.Varie.Dimensioni.X0001_Titolo
        Me.DtSaldo.zLunLabel = 60
        Me.DtSaldo.zMaiuscolo = False
        Me.DtSaldo.zMaxDecimali = -1
        Me.DtSaldo.zMaxLength = 32767
        Me.DtSaldo.zMultiLine = False
        Me.DtSaldo.zNomeCampoField = Nothing
        Me.DtSaldo.zNumDecimali = 2
        Me.DtSaldo.zPriorita = 0
        Me.DtSaldo.zRsData = ""
        Me.DtSaldo.zTipo = GetType(Date)
        Me.DtSaldo.zToolTipDescrizione = Nothing
        '
        'pChiudiSaldo
        '
        Me.pChiudiSaldo.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiSaldo.Location = New System.Drawing.Point(349, 16)
        Me.pChiudiSaldo.Name = "pChiudiSaldo"
        Me.pChiudiSaldo.Size = New System.Drawing.Size(18, 23)
        Me.pChiudiSaldo.TabIndex = 595
        Me.pChiudiSaldo.Text = "X"
        Me.pChiudiSaldo.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(10, 678)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(13, 18)
        Me.Button1.TabIndex = 1001
        Me.Button1.Text = "rende visibili saldo, riconciliato, saldo finale, ecc che confondono le idee ai cl" & _
    "iente"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(678, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 19)
        Me.Label2.TabIndex = 1002
        Me.Label2.Text = "Conto pdc"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmRiconNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1228, 720)
        Me.Controls.Add(Me.LabelDescrConto)
        Me.Controls.Add(Me.LbConto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FrameInserisciSaldo)
        Me.Controls.Add(Me.TotRegSel)
        Me.Controls.Add(Me.pCercaMovBanCorrispondente)
        Me.Controls.Add(Me.pForzaRicon2)
        Me.Controls.Add(Me.pCercaRegContCorrispondente)
        Me.Controls.Add(Me.pForzaRicon1)
        Me.Controls.Add(Me.TotMovSel)
        Me.Controls.Add(Me.pVerifContropNonEsistenti)
        Me.Controls.Add(Me.pRefreshRegCont)
        Me.Controls.Add(Me.pDeselezTuttoRegCont)
        Me.Controls.Add(Me.pCollegamentoAutoimatico)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.RipristinaOrdinamento)
        Me.Controls.Add(Me.PEsportaCsv)
        Me.Controls.Add(Me.PanelLicenza)
        Me.Controls.Add(Me.GrigliaRegCont)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.FrameUtilita)
        Me.Controls.Add(Me.Banca)
        Me.Controls.Add(Me.pNuovaRegistrazione)
        Me.Controls.Add(Me.LbIban)
        Me.Controls.Add(Me.FrameMovSel)
        Me.Controls.Add(Me.pUtilita)
        Me.Controls.Add(Me.LabelAvanzamento)
        Me.Controls.Add(Me.TotQuadratura)
        Me.Controls.Add(Me.SaldoInizReg)
        Me.Controls.Add(Me.TotMovNoColl)
        Me.Controls.Add(Me.TotMovColl)
        Me.Controls.Add(Me.SaldoMov)
        Me.Controls.Add(Me.SaldoReg)
        Me.Controls.Add(Me.TotRegNoColl)
        Me.Controls.Add(Me.TotRegColl)
        Me.Controls.Add(Me.pRefreshRicon)
        Me.Controls.Add(Me.pDeselezTuttoRicon)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.NomeFileDaBanca)
        Me.Controls.Add(Me.pCollegaRicon)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GrigliaRicon)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRiconNew"
        Me.Text = "Riconciliazione bancaria"
        Me.Panel2.ResumeLayout(False)
        Me.PanelLicenza.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FrameUtilita.ResumeLayout(False)
        Me.FrameMovSel.ResumeLayout(False)
        Me.FrameInserisciSaldo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
