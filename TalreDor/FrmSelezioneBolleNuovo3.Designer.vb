<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelezioneBolleNuovo3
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelezioneBolleNuovo3))
        Me.Pconferma = New System.Windows.Forms.Button
        Me.PChiudi = New System.Windows.Forms.Button
        Me.VisTabTempDaNoi = New System.Windows.Forms.Button
        Me.pFiltraTesto = New System.Windows.Forms.Button
        Me.LabelSecondi = New BrariZa.Label(Me.components)
        Me.OptSoloNonSaldato = New System.Windows.Forms.CheckBox
        Me.PrefreshNuovo = New BrariZa.Bottone(Me.components)
        Me.PDeSelezTutto = New BrariZa.Bottone(Me.components)
        Me.ArtLottoScar = New BrariZa.iDatiText
        Me.NlLottoScar = New BrariZa.iDatiText
        Me.CodiceRiga = New BrariZa.iDatiText
        Me.Lotto = New BrariZa.iDatiText
        Me.QuantitaDaScaricare = New BrariZa.iDatiText
        Me.TipoLogiaDoc = New BrariZa.RtCombo
        Me.PSelezTutto = New BrariZa.Bottone(Me.components)
        Me.GrigliaRighe = New BrariZa.GrigliaX
        Me.McHelp1 = New BrariZa.McHelp
        Me.Prefresh = New BrariZa.Bottone(Me.components)
        Me.GrigliaDocumenti = New BrariZa.GrigliaX
        Me.DtScad = New BrariZa.iDatiText
        Me.Lb = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.Location = New System.Drawing.Point(8, 440)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(661, 32)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Inserisci  i documenti selezionati su (descrizione tipo documento)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.Location = New System.Drawing.Point(689, 441)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 31)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'VisTabTempDaNoi
        '
        Me.VisTabTempDaNoi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.VisTabTempDaNoi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisTabTempDaNoi.Location = New System.Drawing.Point(137, 29)
        Me.VisTabTempDaNoi.Name = "VisTabTempDaNoi"
        Me.VisTabTempDaNoi.Size = New System.Drawing.Size(60, 16)
        Me.VisTabTempDaNoi.TabIndex = 346
        Me.VisTabTempDaNoi.Text = "VisTabTempDaNoi"
        Me.VisTabTempDaNoi.UseVisualStyleBackColor = True
        Me.VisTabTempDaNoi.Visible = False
        '
        'pFiltraTesto
        '
        Me.pFiltraTesto.Location = New System.Drawing.Point(689, 251)
        Me.pFiltraTesto.Name = "pFiltraTesto"
        Me.pFiltraTesto.Size = New System.Drawing.Size(40, 20)
        Me.pFiltraTesto.TabIndex = 718
        Me.pFiltraTesto.Text = "filtra"
        Me.pFiltraTesto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pFiltraTesto.UseVisualStyleBackColor = True
        '
        'LabelSecondi
        '
        Me.LabelSecondi.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelSecondi.Location = New System.Drawing.Point(460, 253)
        Me.LabelSecondi.Name = "LabelSecondi"
        Me.LabelSecondi.Size = New System.Drawing.Size(100, 20)
        Me.LabelSecondi.TabIndex = 719
        Me.LabelSecondi.Text = "LabelSecondi"
        Me.LabelSecondi.zDimensione = CType(5, BrariZa.Varie.Dimensioni)
        '
        'OptSoloNonSaldato
        '
        Me.OptSoloNonSaldato.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloNonSaldato.Location = New System.Drawing.Point(509, 54)
        Me.OptSoloNonSaldato.Name = "OptSoloNonSaldato"
        Me.OptSoloNonSaldato.Size = New System.Drawing.Size(72, 14)
        Me.OptSoloNonSaldato.TabIndex = 724
        Me.OptSoloNonSaldato.Text = "sald= false"
        Me.OptSoloNonSaldato.UseVisualStyleBackColor = True
        '
        'PrefreshNuovo
        '
        Me.PrefreshNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PrefreshNuovo.ForeColor = System.Drawing.Color.Black
        Me.PrefreshNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrefreshNuovo.Location = New System.Drawing.Point(673, 44)
        Me.PrefreshNuovo.Name = "PrefreshNuovo"
        Me.PrefreshNuovo.Size = New System.Drawing.Size(60, 25)
        Me.PrefreshNuovo.TabIndex = 721
        Me.PrefreshNuovo.Text = "refresh"
        Me.PrefreshNuovo.UseVisualStyleBackColor = True
        Me.PrefreshNuovo.zTipo = CType(7, BrariZa.Bottone.TipiBottone)
        Me.PrefreshNuovo.zTred = False
        '
        'PDeSelezTutto
        '
        Me.PDeSelezTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.PDeSelezTutto.ForeColor = System.Drawing.Color.Black
        Me.PDeSelezTutto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PDeSelezTutto.Location = New System.Drawing.Point(405, 53)
        Me.PDeSelezTutto.Name = "PDeSelezTutto"
        Me.PDeSelezTutto.Size = New System.Drawing.Size(78, 20)
        Me.PDeSelezTutto.TabIndex = 343
        Me.PDeSelezTutto.Text = "deselez.tutto"
        Me.PDeSelezTutto.UseVisualStyleBackColor = True
        Me.PDeSelezTutto.zTipo = CType(13, BrariZa.Bottone.TipiBottone)
        Me.PDeSelezTutto.zTred = False
        '
        'ArtLottoScar
        '
        Me.ArtLottoScar.BackColor = System.Drawing.Color.Transparent
        Me.ArtLottoScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ArtLottoScar.Location = New System.Drawing.Point(451, 403)
        Me.ArtLottoScar.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ArtLottoScar.Name = "ArtLottoScar"
        Me.ArtLottoScar.Size = New System.Drawing.Size(166, 24)
        Me.ArtLottoScar.TabIndex = 717
        Me.ArtLottoScar.Value = ""
        Me.ArtLottoScar.Visible = False
        Me.ArtLottoScar.zAllineaDx = False
        Me.ArtLottoScar.zCaption = "ArtLottoScar"
        Me.ArtLottoScar.zColoreBlu = False
        Me.ArtLottoScar.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.ArtLottoScar.zLunLabel = 110
        Me.ArtLottoScar.zMaiuscolo = False
        Me.ArtLottoScar.zMaxDecimali = -1
        Me.ArtLottoScar.zMaxLength = 32767
        Me.ArtLottoScar.zMultiLine = False
        Me.ArtLottoScar.zNomeCampoField = Nothing
        Me.ArtLottoScar.zNumDecimali = 2
        Me.ArtLottoScar.zPriorita = 0
        Me.ArtLottoScar.zRsData = ""
        Me.ArtLottoScar.zTipo = GetType(Decimal)
        Me.ArtLottoScar.zToolTipDescrizione = Nothing
        '
        'NlLottoScar
        '
        Me.NlLottoScar.BackColor = System.Drawing.Color.Transparent
        Me.NlLottoScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.NlLottoScar.Location = New System.Drawing.Point(451, 378)
        Me.NlLottoScar.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.NlLottoScar.Name = "NlLottoScar"
        Me.NlLottoScar.Size = New System.Drawing.Size(166, 24)
        Me.NlLottoScar.TabIndex = 716
        Me.NlLottoScar.Value = ""
        Me.NlLottoScar.Visible = False
        Me.NlLottoScar.zAllineaDx = False
        Me.NlLottoScar.zCaption = "NlLottoScar"
        Me.NlLottoScar.zColoreBlu = False
        Me.NlLottoScar.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.NlLottoScar.zLunLabel = 110
        Me.NlLottoScar.zMaiuscolo = False
        Me.NlLottoScar.zMaxDecimali = -1
        Me.NlLottoScar.zMaxLength = 32767
        Me.NlLottoScar.zMultiLine = False
        Me.NlLottoScar.zNomeCampoField = Nothing
        Me.NlLottoScar.zNumDecimali = 2
        Me.NlLottoScar.zPriorita = 0
        Me.NlLottoScar.zRsData = ""
        Me.NlLottoScar.zTipo = GetType(Decimal)
        Me.NlLottoScar.zToolTipDescrizione = Nothing
        '
        'CodiceRiga
        '
        Me.CodiceRiga.BackColor = System.Drawing.Color.Transparent
        Me.CodiceRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.CodiceRiga.Location = New System.Drawing.Point(463, 285)
        Me.CodiceRiga.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.CodiceRiga.Name = "CodiceRiga"
        Me.CodiceRiga.Size = New System.Drawing.Size(154, 24)
        Me.CodiceRiga.TabIndex = 715
        Me.CodiceRiga.Value = ""
        Me.CodiceRiga.Visible = False
        Me.CodiceRiga.zAllineaDx = False
        Me.CodiceRiga.zCaption = "CodiceRiga"
        Me.CodiceRiga.zColoreBlu = False
        Me.CodiceRiga.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.CodiceRiga.zLunLabel = 60
        Me.CodiceRiga.zMaiuscolo = False
        Me.CodiceRiga.zMaxDecimali = -1
        Me.CodiceRiga.zMaxLength = 32767
        Me.CodiceRiga.zMultiLine = False
        Me.CodiceRiga.zNomeCampoField = Nothing
        Me.CodiceRiga.zNumDecimali = 2
        Me.CodiceRiga.zPriorita = 0
        Me.CodiceRiga.zRsData = ""
        Me.CodiceRiga.zTipo = GetType(String)
        Me.CodiceRiga.zToolTipDescrizione = Nothing
        '
        'Lotto
        '
        Me.Lotto.BackColor = System.Drawing.Color.Transparent
        Me.Lotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Lotto.Location = New System.Drawing.Point(521, 332)
        Me.Lotto.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(96, 24)
        Me.Lotto.TabIndex = 712
        Me.Lotto.Value = ""
        Me.Lotto.Visible = False
        Me.Lotto.zAllineaDx = False
        Me.Lotto.zCaption = "Lotto"
        Me.Lotto.zColoreBlu = False
        Me.Lotto.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.Lotto.zLunLabel = 30
        Me.Lotto.zMaiuscolo = False
        Me.Lotto.zMaxDecimali = -1
        Me.Lotto.zMaxLength = 12
        Me.Lotto.zMultiLine = False
        Me.Lotto.zNomeCampoField = Nothing
        Me.Lotto.zNumDecimali = 2
        Me.Lotto.zPriorita = 0
        Me.Lotto.zRsData = ""
        Me.Lotto.zTipo = GetType(String)
        Me.Lotto.zToolTipDescrizione = Nothing
        '
        'QuantitaDaScaricare
        '
        Me.QuantitaDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaDaScaricare.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.QuantitaDaScaricare.Location = New System.Drawing.Point(451, 309)
        Me.QuantitaDaScaricare.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.QuantitaDaScaricare.Name = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.Size = New System.Drawing.Size(166, 24)
        Me.QuantitaDaScaricare.TabIndex = 711
        Me.QuantitaDaScaricare.Value = ""
        Me.QuantitaDaScaricare.Visible = False
        Me.QuantitaDaScaricare.zAllineaDx = False
        Me.QuantitaDaScaricare.zCaption = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.zColoreBlu = False
        Me.QuantitaDaScaricare.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.QuantitaDaScaricare.zLunLabel = 110
        Me.QuantitaDaScaricare.zMaiuscolo = False
        Me.QuantitaDaScaricare.zMaxDecimali = -1
        Me.QuantitaDaScaricare.zMaxLength = 32767
        Me.QuantitaDaScaricare.zMultiLine = False
        Me.QuantitaDaScaricare.zNomeCampoField = Nothing
        Me.QuantitaDaScaricare.zNumDecimali = 2
        Me.QuantitaDaScaricare.zPriorita = 0
        Me.QuantitaDaScaricare.zRsData = ""
        Me.QuantitaDaScaricare.zTipo = GetType(Decimal)
        Me.QuantitaDaScaricare.zToolTipDescrizione = Nothing
        '
        'TipoLogiaDoc
        '
        Me.TipoLogiaDoc.BackColor = System.Drawing.SystemColors.Control
        Me.TipoLogiaDoc.Location = New System.Drawing.Point(179, 3)
        Me.TipoLogiaDoc.Name = "TipoLogiaDoc"
        Me.TipoLogiaDoc.Size = New System.Drawing.Size(554, 21)
        Me.TipoLogiaDoc.TabIndex = 345
        Me.TipoLogiaDoc.Value = ""
        Me.TipoLogiaDoc.zAllineaDx = True
        Me.TipoLogiaDoc.zCaption = "Tipologia documenti da fatturare o bollettare"
        Me.TipoLogiaDoc.zDimensione = CType(2, BrariZa.Varie.Dimensioni)
        Me.TipoLogiaDoc.zLunLabel = 300
        Me.TipoLogiaDoc.zNomeCampoField = ""
        Me.TipoLogiaDoc.zPriorita = 0
        Me.TipoLogiaDoc.zRecordSource = ""
        Me.TipoLogiaDoc.zRsData = ""
        Me.TipoLogiaDoc.zT1Invisible = False
        '
        'PSelezTutto
        '
        Me.PSelezTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.PSelezTutto.ForeColor = System.Drawing.Color.Black
        Me.PSelezTutto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PSelezTutto.Location = New System.Drawing.Point(335, 53)
        Me.PSelezTutto.Name = "PSelezTutto"
        Me.PSelezTutto.Size = New System.Drawing.Size(64, 20)
        Me.PSelezTutto.TabIndex = 344
        Me.PSelezTutto.Text = "selez.tutto"
        Me.PSelezTutto.UseVisualStyleBackColor = True
        Me.PSelezTutto.zTipo = CType(13, BrariZa.Bottone.TipiBottone)
        Me.PSelezTutto.zTred = False
        '
        'GrigliaRighe
        '
        Me.GrigliaRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.Location = New System.Drawing.Point(8, 260)
        Me.GrigliaRighe.Name = "GrigliaRighe"
        Me.GrigliaRighe.Size = New System.Drawing.Size(719, 175)
        Me.GrigliaRighe.TabIndex = 341
        Me.GrigliaRighe.zAbilitaCerca = True
        Me.GrigliaRighe.zAbilitaFiltra = False
        Me.GrigliaRighe.zAdattaColonneAlTitolo = False
        Me.GrigliaRighe.zAlternateColor = False
        Me.GrigliaRighe.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighe.zCaption = "ABCRDOGGJJB BGGB HGHGHGHG"
        Me.GrigliaRighe.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRighe.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zNomeCampoIngresso = Nothing
        Me.GrigliaRighe.ZOrderBy = Nothing
        Me.GrigliaRighe.zOrdineDescrescente = False
        Me.GrigliaRighe.ZRecordSource = Nothing
        Me.GrigliaRighe.zSelezBluConAspRiga = True
        Me.GrigliaRighe.zSpessoreBordo = 0
        Me.GrigliaRighe.ZTabTemp = ""
        Me.GrigliaRighe.zTred = False
        Me.GrigliaRighe.zValoreIniziale = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(2, 1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(300, 30)
        Me.McHelp1.TabIndex = 339
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.McHelp1.zFileDaAprire = ""
        '
        'Prefresh
        '
        Me.Prefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Prefresh.ForeColor = System.Drawing.Color.Black
        Me.Prefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Prefresh.Location = New System.Drawing.Point(732, 28)
        Me.Prefresh.Name = "Prefresh"
        Me.Prefresh.Size = New System.Drawing.Size(10, 17)
        Me.Prefresh.TabIndex = 337
        Me.Prefresh.Text = "refresh vecchio"
        Me.Prefresh.UseVisualStyleBackColor = True
        Me.Prefresh.Visible = False
        Me.Prefresh.zTipo = CType(13, BrariZa.Bottone.TipiBottone)
        Me.Prefresh.zTred = False
        '
        'GrigliaDocumenti
        '
        Me.GrigliaDocumenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaDocumenti.Location = New System.Drawing.Point(8, 54)
        Me.GrigliaDocumenti.Name = "GrigliaDocumenti"
        Me.GrigliaDocumenti.Size = New System.Drawing.Size(721, 199)
        Me.GrigliaDocumenti.TabIndex = 333
        Me.GrigliaDocumenti.zAbilitaCerca = True
        Me.GrigliaDocumenti.zAbilitaFiltra = False
        Me.GrigliaDocumenti.zAdattaColonneAlTitolo = False
        Me.GrigliaDocumenti.zAlternateColor = False
        Me.GrigliaDocumenti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaDocumenti.zCaption = "selezionare/deselez. i documenti con doppio click"
        Me.GrigliaDocumenti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaDocumenti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaDocumenti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaDocumenti.zNomeCampoIngresso = Nothing
        Me.GrigliaDocumenti.ZOrderBy = Nothing
        Me.GrigliaDocumenti.zOrdineDescrescente = False
        Me.GrigliaDocumenti.ZRecordSource = Nothing
        Me.GrigliaDocumenti.zSelezBluConAspRiga = True
        Me.GrigliaDocumenti.zSpessoreBordo = 0
        Me.GrigliaDocumenti.ZTabTemp = ""
        Me.GrigliaDocumenti.zTred = False
        Me.GrigliaDocumenti.zValoreIniziale = Nothing
        '
        'DtScad
        '
        Me.DtScad.BackColor = System.Drawing.Color.Transparent
        Me.DtScad.Location = New System.Drawing.Point(505, 356)
        Me.DtScad.Name = "DtScad"
        Me.DtScad.Size = New System.Drawing.Size(112, 20)
        Me.DtScad.TabIndex = 739
        Me.DtScad.Value = ""
        Me.DtScad.Visible = False
        Me.DtScad.zAllineaDx = False
        Me.DtScad.zCaption = "data scad."
        Me.DtScad.zColoreBlu = False
        Me.DtScad.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.DtScad.zLunLabel = 55
        Me.DtScad.zMaiuscolo = True
        Me.DtScad.zMaxDecimali = -1
        Me.DtScad.zMaxLength = 32767
        Me.DtScad.zMultiLine = False
        Me.DtScad.zNomeCampoField = "DtScad"
        Me.DtScad.zNumDecimali = 0
        Me.DtScad.zPriorita = 0
        Me.DtScad.zRsData = "TaRigheCorpo"
        Me.DtScad.zTipo = GetType(Date)
        Me.DtScad.zToolTipDescrizione = Nothing
        '
        'Lb
        '
        Me.Lb.AutoSize = True
        Me.Lb.ForeColor = System.Drawing.Color.Red
        Me.Lb.Location = New System.Drawing.Point(5, 32)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(19, 13)
        Me.Lb.TabIndex = 740
        Me.Lb.Text = "Lb"
        '
        'FrmSelezioneBolleNuovo3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(740, 479)
        Me.Controls.Add(Me.Lb)
        Me.Controls.Add(Me.DtScad)
        Me.Controls.Add(Me.LabelSecondi)
        Me.Controls.Add(Me.PrefreshNuovo)
        Me.Controls.Add(Me.OptSoloNonSaldato)
        Me.Controls.Add(Me.PDeSelezTutto)
        Me.Controls.Add(Me.pFiltraTesto)
        Me.Controls.Add(Me.ArtLottoScar)
        Me.Controls.Add(Me.NlLottoScar)
        Me.Controls.Add(Me.CodiceRiga)
        Me.Controls.Add(Me.Lotto)
        Me.Controls.Add(Me.QuantitaDaScaricare)
        Me.Controls.Add(Me.VisTabTempDaNoi)
        Me.Controls.Add(Me.TipoLogiaDoc)
        Me.Controls.Add(Me.PSelezTutto)
        Me.Controls.Add(Me.GrigliaRighe)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Prefresh)
        Me.Controls.Add(Me.GrigliaDocumenti)
        Me.Controls.Add(Me.PChiudi)
        Me.Controls.Add(Me.Pconferma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelezioneBolleNuovo3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione documenti da bollettare o fatturare"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents GrigliaDocumenti As BrariZa.GrigliaX
    Friend WithEvents Prefresh As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents GrigliaRighe As BrariZa.GrigliaX
    Friend WithEvents PDeSelezTutto As BrariZa.Bottone
    Friend WithEvents PSelezTutto As BrariZa.Bottone
    Friend WithEvents TipoLogiaDoc As BrariZa.RtCombo
    Friend WithEvents VisTabTempDaNoi As System.Windows.Forms.Button
    Friend WithEvents QuantitaDaScaricare As BrariZa.iDatiText
    Friend WithEvents Lotto As BrariZa.iDatiText
    Friend WithEvents CodiceRiga As BrariZa.iDatiText
    Friend WithEvents NlLottoScar As BrariZa.iDatiText
    Friend WithEvents ArtLottoScar As BrariZa.iDatiText
    Friend WithEvents pFiltraTesto As System.Windows.Forms.Button
    Friend WithEvents LabelSecondi As BrariZa.Label
    Friend WithEvents PrefreshNuovo As BrariZa.Bottone
    Friend WithEvents OptSoloNonSaldato As System.Windows.Forms.CheckBox
    Friend WithEvents DtScad As BrariZa.iDatiText
    Friend WithEvents Lb As System.Windows.Forms.Label
End Class
