Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart3()
        '
        'LabelDescrContoCorpo
        '
        Me.LabelDescrContoCorpo.TabIndex = 238
        Me.LabelDescrContoCorpo.Text = "LabelDescrContoCorpo"
        Me.LabelDescrContoCorpo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelDescrContoCorpo.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        '
        'DescrizioneCorpo
        '
        Me.DescrizioneCorpo.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneCorpo.Location = New System.Drawing.Point(7, 50)
        Me.DescrizioneCorpo.Name = "DescrizioneCorpo"
        Me.DescrizioneCorpo.Size = New System.Drawing.Size(359, 64)
        Me.DescrizioneCorpo.TabIndex = 203
        Me.DescrizioneCorpo.Value = ""
        Me.DescrizioneCorpo.zAllineaDx = False
        Me.DescrizioneCorpo.zCaption = "Descrizione"
        Me.DescrizioneCorpo.zColoreBlu = False
        Me.DescrizioneCorpo.zDimensione = BrariZa.Varie.Dimensioni.Pop
        Me.DescrizioneCorpo.zLunLabel = 0
        Me.DescrizioneCorpo.zMaiuscolo = False
        Me.DescrizioneCorpo.zMaxDecimali = -1
        Me.DescrizioneCorpo.zMaxLength = 32767
        Me.DescrizioneCorpo.zMultiLine = True
        Me.DescrizioneCorpo.zNomeCampoField = "Descrizione"
        Me.DescrizioneCorpo.zNumDecimali = 0
        Me.DescrizioneCorpo.zPriorita = 0
        Me.DescrizioneCorpo.zRsData = "TaRigheCorpo"
        Me.DescrizioneCorpo.zTipo = GetType(String)
        Me.DescrizioneCorpo.zToolTipDescrizione = Nothing
        '
        'PanelLotto
        '
        Me.PanelLotto.Controls.Add(Me.pGeneraNLotto)
        Me.PanelLotto.Controls.Add(Me.McHelp22)
        Me.PanelLotto.Controls.Add(Me.pSelezioneLotto)
        Me.PanelLotto.Controls.Add(Me.Label18)
        Me.PanelLotto.Controls.Add(Me.LottoCorpo)
        Me.PanelLotto.Controls.Add(Me.DtScadCorpo)
        Me.PanelLotto.Location = New System.Drawing.Point(11, 114)
        Me.PanelLotto.Name = "PanelLotto"
        Me.PanelLotto.Size = New System.Drawing.Size(210, 46)
        Me.PanelLotto.TabIndex = 713
        '
        'pGeneraNLotto
        '
        Me.pGeneraNLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pGeneraNLotto.ForeColor = System.Drawing.Color.Blue
        Me.pGeneraNLotto.Location = New System.Drawing.Point(55, 2)
        Me.pGeneraNLotto.Name = "pGeneraNLotto"
        Me.pGeneraNLotto.Size = New System.Drawing.Size(60, 15)
        Me.pGeneraNLotto.TabIndex = 738
        Me.pGeneraNLotto.Text = "genera lotto"
        Me.pGeneraNLotto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pGeneraNLotto.UseVisualStyleBackColor = True
        '
        'McHelp22
        '
        Me.McHelp22.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp22.Location = New System.Drawing.Point(6, 14)
        Me.McHelp22.Name = "McHelp22"
        Me.McHelp22.Size = New System.Drawing.Size(21, 20)
        Me.McHelp22.TabIndex = 714
        Me.McHelp22.TabStop = False
        Me.McHelp22.zCaption = ""
        Me.McHelp22.zDimensione = BrariZa.Varie.Dimensioni.SuperMini
        Me.McHelp22.zFileDaAprire = "MagazzinoALotti.html"
        '
        'pSelezioneLotto
        '
        Me.pSelezioneLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezioneLotto.ForeColor = System.Drawing.Color.Blue
        Me.pSelezioneLotto.Location = New System.Drawing.Point(33, 17)
        Me.pSelezioneLotto.Name = "pSelezioneLotto"
        Me.pSelezioneLotto.Size = New System.Drawing.Size(161, 23)
        Me.pSelezioneLotto.TabIndex = 712
        Me.pSelezioneLotto.Text = "Selezione Lotto da scaricare"
        Me.pSelezioneLotto.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label18.Location = New System.Drawing.Point(30, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(176, 13)
        Me.Label18.TabIndex = 711
        Me.Label18.Text = "lotto                                 data scad."
        Me.Label18.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        '
        'LottoCorpo
        '
        Me.LottoCorpo.BackColor = System.Drawing.Color.Transparent
        Me.LottoCorpo.Location = New System.Drawing.Point(32, 15)
        Me.LottoCorpo.Name = "LottoCorpo"
        Me.LottoCorpo.Size = New System.Drawing.Size(108, 23)
        Me.LottoCorpo.TabIndex = 709
        Me.LottoCorpo.Value = ""
        Me.LottoCorpo.zAllineaDx = False
        Me.LottoCorpo.zCaption = "Lotto"
        Me.LottoCorpo.zColoreBlu = False
        Me.LottoCorpo.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.LottoCorpo.zLunLabel = 0
        Me.LottoCorpo.zMaiuscolo = False
        Me.LottoCorpo.zMaxDecimali = -1
        Me.LottoCorpo.zMaxLength = 32767
        Me.LottoCorpo.zMultiLine = False
        Me.LottoCorpo.zNomeCampoField = "lotto"
        Me.LottoCorpo.zNumDecimali = 0
        Me.LottoCorpo.zPriorita = 0
        Me.LottoCorpo.zRsData = "TaRigheCorpo"
        Me.LottoCorpo.zTipo = GetType(String)
        Me.LottoCorpo.zToolTipDescrizione = Nothing
        '
        'DtScadCorpo
        '
        Me.DtScadCorpo.BackColor = System.Drawing.Color.Transparent
        Me.DtScadCorpo.Location = New System.Drawing.Point(146, 17)
        Me.DtScadCorpo.Name = "DtScadCorpo"
        Me.DtScadCorpo.Size = New System.Drawing.Size(57, 23)
        Me.DtScadCorpo.TabIndex = 713
        Me.DtScadCorpo.Value = ""
        Me.DtScadCorpo.zAllineaDx = False
        Me.DtScadCorpo.zCaption = "DtScadCorpo"
        Me.DtScadCorpo.zColoreBlu = False
        Me.DtScadCorpo.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.DtScadCorpo.zLunLabel = 0
        Me.DtScadCorpo.zMaiuscolo = True
        Me.DtScadCorpo.zMaxDecimali = -1
        Me.DtScadCorpo.zMaxLength = 32767
        Me.DtScadCorpo.zMultiLine = False
        Me.DtScadCorpo.zNomeCampoField = "DtScad"
        Me.DtScadCorpo.zNumDecimali = 0
        Me.DtScadCorpo.zPriorita = 0
        Me.DtScadCorpo.zRsData = "TaRigheCorpo"
        Me.DtScadCorpo.zTipo = GetType(Date)
        Me.DtScadCorpo.zToolTipDescrizione = Nothing
        '
        'CfpCorpo
        '
        Me.CfpCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CfpCorpo.Location = New System.Drawing.Point(648, 16)
        Me.CfpCorpo.Name = "CfpCorpo"
        Me.CfpCorpo.Size = New System.Drawing.Size(30, 21)
        Me.CfpCorpo.TabIndex = 10
        Me.CfpCorpo.Value = ""
        Me.CfpCorpo.Visible = False
        Me.CfpCorpo.zAllineaDx = False
        Me.CfpCorpo.zCaption = "RtCombo"
        Me.CfpCorpo.zDimensione = BrariZa.Varie.Dimensioni.SuperMini
        Me.CfpCorpo.zLunLabel = 6
        Me.CfpCorpo.zNomeCampoField = "cfp"
        Me.CfpCorpo.zPriorita = 1
        Me.CfpCorpo.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpCorpo.zRsData = "TaRigheCorpo"
        Me.CfpCorpo.zT1Invisible = True
        '
        'VediPrezzi
        '
        Me.VediPrezzi.BackColor = System.Drawing.SystemColors.Control
        Me.VediPrezzi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VediPrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VediPrezzi.ForeColor = System.Drawing.Color.Peru
        Me.VediPrezzi.Location = New System.Drawing.Point(369, 47)
        Me.VediPrezzi.Name = "VediPrezzi"
        Me.VediPrezzi.Size = New System.Drawing.Size(111, 29)
        Me.VediPrezzi.TabIndex = 767
        Me.VediPrezzi.Text = "Vedi prezzi, listini, giacenza, ..."
        '
        'TabPageAltro
        '
        Me.TabPageAltro.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAltro.Controls.Add(Me.LabelEstremiLotto)
        Me.TabPageAltro.Controls.Add(Me.pVisualizzaLotto)
        Me.TabPageAltro.Controls.Add(Me.pAbilitaIdLottoCar)
        Me.TabPageAltro.Controls.Add(Me.NLlottoScar)
        Me.TabPageAltro.Controls.Add(Me.ArtlottoScar)
        Me.TabPageAltro.Controls.Add(Me.IDlottoCarCorpo)
        Me.TabPageAltro.Controls.Add(Me.ForzaSaldoOff)
        Me.TabPageAltro.Controls.Add(Me.ArtOffFat)
        Me.TabPageAltro.Controls.Add(Me.SaldoOff)
        Me.TabPageAltro.Controls.Add(Me.NLOffFat)
        Me.TabPageAltro.Controls.Add(Me.CodRipAcq)
        Me.TabPageAltro.Controls.Add(Me.Label35)
        Me.TabPageAltro.Controls.Add(Me.Label33)
        Me.TabPageAltro.Controls.Add(Me.ScrittaScarichi)
        Me.TabPageAltro.Controls.Add(Me.ForzaSaldoDdt)
        Me.TabPageAltro.Controls.Add(Me.ForzaSaldoOrd)
        Me.TabPageAltro.Controls.Add(Me.Label17)
        Me.TabPageAltro.Controls.Add(Me.ArtOrdFat)
        Me.TabPageAltro.Controls.Add(Me.ImportoScCorpo)
        Me.TabPageAltro.Controls.Add(Me.SaldoDdt)
        Me.TabPageAltro.Controls.Add(Me.NLDdtFat)
        Me.TabPageAltro.Controls.Add(Me.SaldoOrd)
        Me.TabPageAltro.Controls.Add(Me.ArtDdtFat)
        Me.TabPageAltro.Controls.Add(Me.NLOrdFat)
        Me.TabPageAltro.Controls.Add(Me.ColliCorpo)
        Me.TabPageAltro.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAltro.Name = "TabPageAltro"
        Me.TabPageAltro.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAltro.Size = New System.Drawing.Size(883, 159)
        Me.TabPageAltro.TabIndex = 1
        Me.TabPageAltro.Text = "altro"
        '
        'LabelEstremiLotto
        '
        Me.LabelEstremiLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEstremiLotto.Location = New System.Drawing.Point(470, 34)
        Me.LabelEstremiLotto.Name = "LabelEstremiLotto"
        Me.LabelEstremiLotto.Size = New System.Drawing.Size(230, 17)
        Me.LabelEstremiLotto.TabIndex = 738
        Me.LabelEstremiLotto.Text = "LabelEstremiLotto"
        '
        'pVisualizzaLotto
        '
        Me.pVisualizzaLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaLotto.Location = New System.Drawing.Point(404, 30)
        Me.pVisualizzaLotto.Name = "pVisualizzaLotto"
        Me.pVisualizzaLotto.Size = New System.Drawing.Size(60, 19)
        Me.pVisualizzaLotto.TabIndex = 737
        Me.pVisualizzaLotto.Text = "vedi lotto"
        Me.pVisualizzaLotto.UseVisualStyleBackColor = True
        '
        'pAbilitaIdLottoCar
        '
        Me.pAbilitaIdLottoCar.Location = New System.Drawing.Point(289, 33)
        Me.pAbilitaIdLottoCar.Name = "pAbilitaIdLottoCar"
        Me.pAbilitaIdLottoCar.Size = New System.Drawing.Size(12, 15)
        Me.pAbilitaIdLottoCar.TabIndex = 731
        Me.pAbilitaIdLottoCar.Text = "pAbilitaIdLottoCar"
        Me.pAbilitaIdLottoCar.UseVisualStyleBackColor = True
        '
        'NLlottoScar
        '
        Me.NLlottoScar.BackColor = System.Drawing.Color.Transparent
        Me.NLlottoScar.Enabled = False
        Me.NLlottoScar.Location = New System.Drawing.Point(230, 28)
        Me.NLlottoScar.Name = "NLlottoScar"
        Me.NLlottoScar.Size = New System.Drawing.Size(53, 21)
        Me.NLlottoScar.TabIndex = 236
        Me.NLlottoScar.Value = ""
        Me.NLlottoScar.zAllineaDx = False
        Me.NLlottoScar.zCaption = "NLlottoScar"
        Me.NLlottoScar.zColoreBlu = False
        Me.NLlottoScar.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NLlottoScar.zLunLabel = 0
        Me.NLlottoScar.zMaiuscolo = False
        Me.NLlottoScar.zMaxDecimali = -1
        Me.NLlottoScar.zMaxLength = 32767
        Me.NLlottoScar.zMultiLine = False
        Me.NLlottoScar.zNomeCampoField = ""
        Me.NLlottoScar.zNumDecimali = 0
        Me.NLlottoScar.zPriorita = 0
        Me.NLlottoScar.zRsData = "TaRigheCorpo"
        Me.NLlottoScar.zTipo = GetType(String)
        Me.NLlottoScar.zToolTipDescrizione = Nothing
        '
        'ArtlottoScar
        '
        Me.ArtlottoScar.BackColor = System.Drawing.Color.Transparent
        Me.ArtlottoScar.Enabled = False
        Me.ArtlottoScar.Location = New System.Drawing.Point(123, 28)
        Me.ArtlottoScar.Name = "ArtlottoScar"
        Me.ArtlottoScar.Size = New System.Drawing.Size(103, 21)
        Me.ArtlottoScar.TabIndex = 235
        Me.ArtlottoScar.Value = ""
        Me.ArtlottoScar.zAllineaDx = True
        Me.ArtlottoScar.zCaption = "lotto"
        Me.ArtlottoScar.zColoreBlu = False
        Me.ArtlottoScar.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ArtlottoScar.zLunLabel = 45
        Me.ArtlottoScar.zMaiuscolo = False
        Me.ArtlottoScar.zMaxDecimali = -1
        Me.ArtlottoScar.zMaxLength = 32767
        Me.ArtlottoScar.zMultiLine = False
        Me.ArtlottoScar.zNomeCampoField = ""
        Me.ArtlottoScar.zNumDecimali = 0
        Me.ArtlottoScar.zPriorita = 0
        Me.ArtlottoScar.zRsData = "TaRigheCorpo"
        Me.ArtlottoScar.zTipo = GetType(String)
        Me.ArtlottoScar.zToolTipDescrizione = Nothing
        '
        'IDlottoCarCorpo
        '
        Me.IDlottoCarCorpo.BackColor = System.Drawing.Color.Transparent
        Me.IDlottoCarCorpo.Enabled = False
        Me.IDlottoCarCorpo.Location = New System.Drawing.Point(300, 31)
        Me.IDlottoCarCorpo.Name = "IDlottoCarCorpo"
        Me.IDlottoCarCorpo.Size = New System.Drawing.Size(98, 18)
        Me.IDlottoCarCorpo.TabIndex = 728
        Me.IDlottoCarCorpo.Value = ""
        Me.IDlottoCarCorpo.zAllineaDx = False
        Me.IDlottoCarCorpo.zCaption = "idLottoCar"
        Me.IDlottoCarCorpo.zColoreBlu = False
        Me.IDlottoCarCorpo.zDimensione = BrariZa.Varie.Dimensioni.SuperMini
        Me.IDlottoCarCorpo.zLunLabel = 55
        Me.IDlottoCarCorpo.zMaiuscolo = False
        Me.IDlottoCarCorpo.zMaxDecimali = -1
        Me.IDlottoCarCorpo.zMaxLength = 32767
        Me.IDlottoCarCorpo.zMultiLine = False
        Me.IDlottoCarCorpo.zNomeCampoField = "IDlottoCar"
        Me.IDlottoCarCorpo.zNumDecimali = 0
        Me.IDlottoCarCorpo.zPriorita = 0
        Me.IDlottoCarCorpo.zRsData = "TaRigheCorpo"
        Me.IDlottoCarCorpo.zTipo = GetType(String)
        Me.IDlottoCarCorpo.zToolTipDescrizione = Nothing
        '
        'ForzaSaldoOff
        '
        Me.ForzaSaldoOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForzaSaldoOff.Location = New System.Drawing.Point(342, 53)
        Me.ForzaSaldoOff.Name = "ForzaSaldoOff"
        Me.ForzaSaldoOff.Size = New System.Drawing.Size(16, 20)
        Me.ForzaSaldoOff.TabIndex = 736
        Me.ForzaSaldoOff.Text = "ForzaSaldoOff"
        Me.ForzaSaldoOff.UseVisualStyleBackColor = True
        '
        'ArtOffFat
        '
        Me.ArtOffFat.BackColor = System.Drawing.Color.Transparent
        Me.ArtOffFat.Enabled = False
        Me.ArtOffFat.Location = New System.Drawing.Point(123, 51)
        Me.ArtOffFat.Name = "ArtOffFat"
        Me.ArtOffFat.Size = New System.Drawing.Size(103, 21)
        Me.ArtOffFat.TabIndex = 733
        Me.ArtOffFat.Value = ""
        Me.ArtOffFat.zAllineaDx = True
        Me.ArtOffFat.zCaption = "offerta"
        Me.ArtOffFat.zColoreBlu = False
        Me.ArtOffFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ArtOffFat.zLunLabel = 45
        Me.ArtOffFat.zMaiuscolo = False
        Me.ArtOffFat.zMaxDecimali = -1
        Me.ArtOffFat.zMaxLength = 32767
        Me.ArtOffFat.zMultiLine = False
        Me.ArtOffFat.zNomeCampoField = ""
        Me.ArtOffFat.zNumDecimali = 0
        Me.ArtOffFat.zPriorita = 0
        Me.ArtOffFat.zRsData = "TaRigheCorpo"
        Me.ArtOffFat.zTipo = GetType(String)
        Me.ArtOffFat.zToolTipDescrizione = Nothing
        '
        'SaldoOff
        '
        Me.SaldoOff.BackColor = System.Drawing.Color.Transparent
        Me.SaldoOff.Location = New System.Drawing.Point(291, 52)
        Me.SaldoOff.Name = "SaldoOff"
        Me.SaldoOff.Size = New System.Drawing.Size(51, 20)
        Me.SaldoOff.TabIndex = 735
        Me.SaldoOff.Value = ""
        Me.SaldoOff.zAllineaDx = False
        Me.SaldoOff.zCaption = "a saldo"
        Me.SaldoOff.zColoreBlu = False
        Me.SaldoOff.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.SaldoOff.zLunLabel = 0
        Me.SaldoOff.zMaiuscolo = False
        Me.SaldoOff.zMaxDecimali = -1
        Me.SaldoOff.zMaxLength = 32767
        Me.SaldoOff.zMultiLine = False
        Me.SaldoOff.zNomeCampoField = ""
        Me.SaldoOff.zNumDecimali = 0
        Me.SaldoOff.zPriorita = 0
        Me.SaldoOff.zRsData = "TaRigheCorpo"
        Me.SaldoOff.zTipo = GetType(Boolean)
        Me.SaldoOff.zToolTipDescrizione = Nothing
        '
        'NLOffFat
        '
        Me.NLOffFat.BackColor = System.Drawing.Color.Transparent
        Me.NLOffFat.Enabled = False
        Me.NLOffFat.Location = New System.Drawing.Point(230, 52)
        Me.NLOffFat.Name = "NLOffFat"
        Me.NLOffFat.Size = New System.Drawing.Size(53, 21)
        Me.NLOffFat.TabIndex = 734
        Me.NLOffFat.Value = ""
        Me.NLOffFat.zAllineaDx = False
        Me.NLOffFat.zCaption = "NLOffFat"
        Me.NLOffFat.zColoreBlu = False
        Me.NLOffFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NLOffFat.zLunLabel = 0
        Me.NLOffFat.zMaiuscolo = False
        Me.NLOffFat.zMaxDecimali = -1
        Me.NLOffFat.zMaxLength = 32767
        Me.NLOffFat.zMultiLine = False
        Me.NLOffFat.zNomeCampoField = ""
        Me.NLOffFat.zNumDecimali = 0
        Me.NLOffFat.zPriorita = 0
        Me.NLOffFat.zRsData = "TaRigheCorpo"
        Me.NLOffFat.zTipo = GetType(String)
        Me.NLOffFat.zToolTipDescrizione = Nothing
        '
        'CodRipAcq
        '
        Me.CodRipAcq.BackColor = System.Drawing.Color.Transparent
        Me.CodRipAcq.Location = New System.Drawing.Point(649, 6)
        Me.CodRipAcq.Name = "CodRipAcq"
        Me.CodRipAcq.Size = New System.Drawing.Size(58, 20)
        Me.CodRipAcq.TabIndex = 732
        Me.CodRipAcq.Value = ""
        Me.CodRipAcq.Visible = False
        Me.CodRipAcq.zAllineaDx = False
        Me.CodRipAcq.zCaption = "CodRipAcq"
        Me.CodRipAcq.zColoreBlu = False
        Me.CodRipAcq.zDimensione = BrariZa.Varie.Dimensioni.SuperMini
        Me.CodRipAcq.zEsceAncheSeNonEsiste = False
        Me.CodRipAcq.zEventoBinocolo = False
        Me.CodRipAcq.zINIfile = ""
        Me.CodRipAcq.zLunCod = 35
        Me.CodRipAcq.zLunLabel = 0
        Me.CodRipAcq.zMaiuscolo = True
        Me.CodRipAcq.zMaxLength = 32767
        Me.CodRipAcq.zNomeCampoDescr = "descrizione"
        Me.CodRipAcq.zNomeCampoDescr1 = ""
        Me.CodRipAcq.zNomeCampoField = ""
        Me.CodRipAcq.zNomeCampoIngresso = "cod"
        Me.CodRipAcq.zObbligatorio = False
        Me.CodRipAcq.zOrderBy = "cod"
        Me.CodRipAcq.zOrdineDescrescente = False
        Me.CodRipAcq.zPriorita = 0
        Me.CodRipAcq.zRecordSource = "Select * from CodiciRipAcq"
        Me.CodRipAcq.zRsData = ""
        Me.CodRipAcq.zSt = Nothing
        Me.CodRipAcq.zTipo = GetType(String)
        Me.CodRipAcq.zTitolo = "Ricerca codici ripartizione acquisti"
        Me.CodRipAcq.zToolTipDescrizione = Nothing
        Me.CodRipAcq.zTrePt = False
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label35.Location = New System.Drawing.Point(385, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(76, 55)
        Me.Label35.TabIndex = 730
        Me.Label35.Text = "Estremi scarico lotti, ddt, ordini"
        Me.Label35.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label33.Location = New System.Drawing.Point(17, 51)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 64)
        Me.Label33.TabIndex = 729
        Me.Label33.Text = "Collegamenti a " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "lotto scaricato," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ordin" & _
            "e scaricato," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "e ddt fatturato"
        Me.Label33.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'ScrittaScarichi
        '
        Me.ScrittaScarichi.BackColor = System.Drawing.Color.Moccasin
        Me.ScrittaScarichi.Location = New System.Drawing.Point(467, 60)
        Me.ScrittaScarichi.Name = "ScrittaScarichi"
        Me.ScrittaScarichi.Size = New System.Drawing.Size(303, 67)
        Me.ScrittaScarichi.TabIndex = 714
        Me.ScrittaScarichi.zBackColor = System.Drawing.SystemColors.Control
        Me.ScrittaScarichi.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ScrittaScarichi.zText = "ScrittaScarichi"
        Me.ScrittaScarichi.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ForzaSaldoDdt
        '
        Me.ForzaSaldoDdt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForzaSaldoDdt.Location = New System.Drawing.Point(342, 101)
        Me.ForzaSaldoDdt.Name = "ForzaSaldoDdt"
        Me.ForzaSaldoDdt.Size = New System.Drawing.Size(16, 18)
        Me.ForzaSaldoDdt.TabIndex = 717
        Me.ForzaSaldoDdt.Text = "ForzaSaldoDdt"
        Me.ForzaSaldoDdt.UseVisualStyleBackColor = True
        '
        'ForzaSaldoOrd
        '
        Me.ForzaSaldoOrd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForzaSaldoOrd.Location = New System.Drawing.Point(342, 75)
        Me.ForzaSaldoOrd.Name = "ForzaSaldoOrd"
        Me.ForzaSaldoOrd.Size = New System.Drawing.Size(16, 20)
        Me.ForzaSaldoOrd.TabIndex = 716
        Me.ForzaSaldoOrd.Text = "ForzaSaldoOrd"
        Me.ForzaSaldoOrd.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label17.Location = New System.Drawing.Point(172, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 15)
        Me.Label17.TabIndex = 713
        Me.Label17.Text = "n.reg.         nl"
        Me.Label17.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        '
        'ArtOrdFat
        '
        Me.ArtOrdFat.BackColor = System.Drawing.Color.Transparent
        Me.ArtOrdFat.Enabled = False
        Me.ArtOrdFat.Location = New System.Drawing.Point(123, 73)
        Me.ArtOrdFat.Name = "ArtOrdFat"
        Me.ArtOrdFat.Size = New System.Drawing.Size(103, 21)
        Me.ArtOrdFat.TabIndex = 230
        Me.ArtOrdFat.Value = ""
        Me.ArtOrdFat.zAllineaDx = True
        Me.ArtOrdFat.zCaption = "ordine"
        Me.ArtOrdFat.zColoreBlu = False
        Me.ArtOrdFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ArtOrdFat.zLunLabel = 45
        Me.ArtOrdFat.zMaiuscolo = False
        Me.ArtOrdFat.zMaxDecimali = -1
        Me.ArtOrdFat.zMaxLength = 32767
        Me.ArtOrdFat.zMultiLine = False
        Me.ArtOrdFat.zNomeCampoField = ""
        Me.ArtOrdFat.zNumDecimali = 0
        Me.ArtOrdFat.zPriorita = 0
        Me.ArtOrdFat.zRsData = "TaRigheCorpo"
        Me.ArtOrdFat.zTipo = GetType(String)
        Me.ArtOrdFat.zToolTipDescrizione = Nothing
        '
        'ImportoScCorpo
        '
        Me.ImportoScCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ImportoScCorpo.Enabled = False
        Me.ImportoScCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoScCorpo.Location = New System.Drawing.Point(764, 10)
        Me.ImportoScCorpo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoScCorpo.Name = "ImportoScCorpo"
        Me.ImportoScCorpo.Size = New System.Drawing.Size(108, 20)
        Me.ImportoScCorpo.TabIndex = 716
        Me.ImportoScCorpo.Value = ""
        Me.ImportoScCorpo.Visible = False
        Me.ImportoScCorpo.zAllineaDx = False
        Me.ImportoScCorpo.zCaption = "ImportoScCorpo"
        Me.ImportoScCorpo.zColoreBlu = False
        Me.ImportoScCorpo.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.ImportoScCorpo.zLunLabel = 50
        Me.ImportoScCorpo.zMaiuscolo = False
        Me.ImportoScCorpo.zMaxDecimali = -1
        Me.ImportoScCorpo.zMaxLength = 32767
        Me.ImportoScCorpo.zMultiLine = False
        Me.ImportoScCorpo.zNomeCampoField = "ImportoSc"
        Me.ImportoScCorpo.zNumDecimali = 2
        Me.ImportoScCorpo.zPriorita = 0
        Me.ImportoScCorpo.zRsData = "TaRigheCorpo"
        Me.ImportoScCorpo.zTipo = GetType(Decimal)
        Me.ImportoScCorpo.zToolTipDescrizione = Nothing
        '
        'SaldoDdt
        '
        Me.SaldoDdt.BackColor = System.Drawing.Color.Transparent
        Me.SaldoDdt.Location = New System.Drawing.Point(291, 97)
        Me.SaldoDdt.Name = "SaldoDdt"
        Me.SaldoDdt.Size = New System.Drawing.Size(51, 20)
        Me.SaldoDdt.TabIndex = 233
        Me.SaldoDdt.Value = ""
        Me.SaldoDdt.zAllineaDx = False
        Me.SaldoDdt.zCaption = "a saldo"
        Me.SaldoDdt.zColoreBlu = False
        Me.SaldoDdt.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.SaldoDdt.zLunLabel = 0
        Me.SaldoDdt.zMaiuscolo = False
        Me.SaldoDdt.zMaxDecimali = -1
        Me.SaldoDdt.zMaxLength = 32767
        Me.SaldoDdt.zMultiLine = False
        Me.SaldoDdt.zNomeCampoField = ""
        Me.SaldoDdt.zNumDecimali = 0
        Me.SaldoDdt.zPriorita = 0
        Me.SaldoDdt.zRsData = "TaRigheCorpo"
        Me.SaldoDdt.zTipo = GetType(Boolean)
        Me.SaldoDdt.zToolTipDescrizione = Nothing
        '
        'NLDdtFat
        '
        Me.NLDdtFat.BackColor = System.Drawing.Color.Transparent
        Me.NLDdtFat.Enabled = False
        Me.NLDdtFat.Location = New System.Drawing.Point(230, 98)
        Me.NLDdtFat.Name = "NLDdtFat"
        Me.NLDdtFat.Size = New System.Drawing.Size(53, 21)
        Me.NLDdtFat.TabIndex = 225
        Me.NLDdtFat.Value = ""
        Me.NLDdtFat.zAllineaDx = False
        Me.NLDdtFat.zCaption = "NLDdtFat"
        Me.NLDdtFat.zColoreBlu = False
        Me.NLDdtFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NLDdtFat.zLunLabel = 0
        Me.NLDdtFat.zMaiuscolo = False
        Me.NLDdtFat.zMaxDecimali = -1
        Me.NLDdtFat.zMaxLength = 32767
        Me.NLDdtFat.zMultiLine = False
        Me.NLDdtFat.zNomeCampoField = ""
        Me.NLDdtFat.zNumDecimali = 0
        Me.NLDdtFat.zPriorita = 0
        Me.NLDdtFat.zRsData = "TaRigheCorpo"
        Me.NLDdtFat.zTipo = GetType(String)
        Me.NLDdtFat.zToolTipDescrizione = Nothing
        '
        'SaldoOrd
        '
        Me.SaldoOrd.BackColor = System.Drawing.Color.Transparent
        Me.SaldoOrd.Location = New System.Drawing.Point(291, 74)
        Me.SaldoOrd.Name = "SaldoOrd"
        Me.SaldoOrd.Size = New System.Drawing.Size(50, 20)
        Me.SaldoOrd.TabIndex = 232
        Me.SaldoOrd.Value = ""
        Me.SaldoOrd.zAllineaDx = False
        Me.SaldoOrd.zCaption = "a saldo"
        Me.SaldoOrd.zColoreBlu = False
        Me.SaldoOrd.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.SaldoOrd.zLunLabel = 0
        Me.SaldoOrd.zMaiuscolo = False
        Me.SaldoOrd.zMaxDecimali = -1
        Me.SaldoOrd.zMaxLength = 32767
        Me.SaldoOrd.zMultiLine = False
        Me.SaldoOrd.zNomeCampoField = ""
        Me.SaldoOrd.zNumDecimali = 0
        Me.SaldoOrd.zPriorita = 0
        Me.SaldoOrd.zRsData = "TaRigheCorpo"
        Me.SaldoOrd.zTipo = GetType(Boolean)
        Me.SaldoOrd.zToolTipDescrizione = Nothing
        '
        'ArtDdtFat
        '
        Me.ArtDdtFat.BackColor = System.Drawing.Color.Transparent
        Me.ArtDdtFat.Enabled = False
        Me.ArtDdtFat.Location = New System.Drawing.Point(123, 97)
        Me.ArtDdtFat.Name = "ArtDdtFat"
        Me.ArtDdtFat.Size = New System.Drawing.Size(103, 21)
        Me.ArtDdtFat.TabIndex = 224
        Me.ArtDdtFat.Value = ""
        Me.ArtDdtFat.zAllineaDx = True
        Me.ArtDdtFat.zCaption = "ddt"
        Me.ArtDdtFat.zColoreBlu = False
        Me.ArtDdtFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ArtDdtFat.zLunLabel = 45
        Me.ArtDdtFat.zMaiuscolo = False
        Me.ArtDdtFat.zMaxDecimali = -1
        Me.ArtDdtFat.zMaxLength = 32767
        Me.ArtDdtFat.zMultiLine = False
        Me.ArtDdtFat.zNomeCampoField = ""
        Me.ArtDdtFat.zNumDecimali = 0
        Me.ArtDdtFat.zPriorita = 0
        Me.ArtDdtFat.zRsData = "TaRigheCorpo"
        Me.ArtDdtFat.zTipo = GetType(String)
        Me.ArtDdtFat.zToolTipDescrizione = Nothing
        '
        'NLOrdFat
        '
        Me.NLOrdFat.BackColor = System.Drawing.Color.Transparent
        Me.NLOrdFat.Enabled = False
        Me.NLOrdFat.Location = New System.Drawing.Point(230, 74)
        Me.NLOrdFat.Name = "NLOrdFat"
        Me.NLOrdFat.Size = New System.Drawing.Size(53, 21)
        Me.NLOrdFat.TabIndex = 231
        Me.NLOrdFat.Value = ""
        Me.NLOrdFat.zAllineaDx = False
        Me.NLOrdFat.zCaption = "NLOrdFat"
        Me.NLOrdFat.zColoreBlu = False
        Me.NLOrdFat.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NLOrdFat.zLunLabel = 0
        Me.NLOrdFat.zMaiuscolo = False
        Me.NLOrdFat.zMaxDecimali = -1
        Me.NLOrdFat.zMaxLength = 32767
        Me.NLOrdFat.zMultiLine = False
        Me.NLOrdFat.zNomeCampoField = ""
        Me.NLOrdFat.zNumDecimali = 0
        Me.NLOrdFat.zPriorita = 0
        Me.NLOrdFat.zRsData = "TaRigheCorpo"
        Me.NLOrdFat.zTipo = GetType(String)
        Me.NLOrdFat.zToolTipDescrizione = Nothing
        '
        'ColliCorpo
        '
        Me.ColliCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ColliCorpo.Location = New System.Drawing.Point(713, 7)
        Me.ColliCorpo.Name = "ColliCorpo"
        Me.ColliCorpo.Size = New System.Drawing.Size(68, 20)
        Me.ColliCorpo.TabIndex = 727
        Me.ColliCorpo.Value = ""
        Me.ColliCorpo.Visible = False
        Me.ColliCorpo.zAllineaDx = False
        Me.ColliCorpo.zCaption = "Colli"
        Me.ColliCorpo.zColoreBlu = False
        Me.ColliCorpo.zDimensione = BrariZa.Varie.Dimensioni.Giordi
        Me.ColliCorpo.zLunLabel = 35
        Me.ColliCorpo.zMaiuscolo = True
        Me.ColliCorpo.zMaxDecimali = -1
        Me.ColliCorpo.zMaxLength = 32767
        Me.ColliCorpo.zMultiLine = False
        Me.ColliCorpo.zNomeCampoField = "Colli"
        Me.ColliCorpo.zNumDecimali = 0
        Me.ColliCorpo.zPriorita = 0
        Me.ColliCorpo.zRsData = ""
        Me.ColliCorpo.zTipo = GetType(Short)
        Me.ColliCorpo.zToolTipDescrizione = Nothing
        '
        'TabPageDatiGestionali
        '
        Me.TabPageDatiGestionali.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDatiGestionali.Controls.Add(Me.RifAmm)
        Me.TabPageDatiGestionali.Controls.Add(Me.pCaricaLetteraIntento)
        Me.TabPageDatiGestionali.Controls.Add(Me.Label39)
        Me.TabPageDatiGestionali.Controls.Add(Me.Label38)
        Me.TabPageDatiGestionali.Controls.Add(Me.Label37)
        Me.TabPageDatiGestionali.Controls.Add(Me.Label36)
        Me.TabPageDatiGestionali.Controls.Add(Me.Label34)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoData3)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoNumero3)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoTesto3)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_TipoDato3)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoData2)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoNumero2)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoTesto2)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_TipoDato2)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoData1)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoNumero1)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_RiferimentoTesto1)
        Me.TabPageDatiGestionali.Controls.Add(Me.ADG_TipoDato1)
        Me.TabPageDatiGestionali.Location = New System.Drawing.Point(4, 24)
        Me.TabPageDatiGestionali.Name = "TabPageDatiGestionali"
        Me.TabPageDatiGestionali.Size = New System.Drawing.Size(883, 159)
        Me.TabPageDatiGestionali.TabIndex = 2
        Me.TabPageDatiGestionali.Text = "dati gestionali"
        '
        'RifAmm
        '
        Me.RifAmm.BackColor = System.Drawing.Color.Transparent
        Me.RifAmm.Location = New System.Drawing.Point(17, 125)
        Me.RifAmm.Name = "RifAmm"
        Me.RifAmm.Size = New System.Drawing.Size(346, 21)
        Me.RifAmm.TabIndex = 239
        Me.RifAmm.Value = ""
        Me.RifAmm.zAllineaDx = False
        Me.RifAmm.zCaption = "Rif.Amministrazione (2.2.1.15)"
        Me.RifAmm.zColoreBlu = False
        Me.RifAmm.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.RifAmm.zLunLabel = 180
        Me.RifAmm.zMaiuscolo = False
        Me.RifAmm.zMaxDecimali = -1
        Me.RifAmm.zMaxLength = 32767
        Me.RifAmm.zMultiLine = False
        Me.RifAmm.zNomeCampoField = ""
        Me.RifAmm.zNumDecimali = 0
        Me.RifAmm.zPriorita = 0
        Me.RifAmm.zRsData = "TaRigheCorpo"
        Me.RifAmm.zTipo = GetType(String)
        Me.RifAmm.zToolTipDescrizione = Nothing
        '
        'pCaricaLetteraIntento
        '
        Me.pCaricaLetteraIntento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCaricaLetteraIntento.ForeColor = System.Drawing.Color.Blue
        Me.pCaricaLetteraIntento.Location = New System.Drawing.Point(629, 48)
        Me.pCaricaLetteraIntento.Name = "pCaricaLetteraIntento"
        Me.pCaricaLetteraIntento.Size = New System.Drawing.Size(206, 22)
        Me.pCaricaLetteraIntento.TabIndex = 238
        Me.pCaricaLetteraIntento.Text = "<-- carica lettera d'intento da anagrafica cliente"
        Me.pCaricaLetteraIntento.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pCaricaLetteraIntento.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label39.Location = New System.Drawing.Point(570, 30)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 15)
        Me.Label39.TabIndex = 237
        Me.Label39.Text = "Data"
        Me.Label39.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label38.Location = New System.Drawing.Point(465, 30)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(68, 15)
        Me.Label38.TabIndex = 236
        Me.Label38.Text = "Rif.numero"
        Me.Label38.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label37.Location = New System.Drawing.Point(122, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 15)
        Me.Label37.TabIndex = 235
        Me.Label37.Text = "Rif. testo"
        Me.Label37.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label36.Location = New System.Drawing.Point(14, 30)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 15)
        Me.Label36.TabIndex = 234
        Me.Label36.Text = "Tipo dato"
        Me.Label36.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label34.Location = New System.Drawing.Point(14, 7)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(267, 15)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Fattura elettronica: sezione ""Altri dati gestionali"" "
        Me.Label34.zDimensione = BrariZa.Varie.Dimensioni.Mini
        '
        'ADG_RiferimentoData3
        '
        Me.ADG_RiferimentoData3.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoData3.Location = New System.Drawing.Point(570, 96)
        Me.ADG_RiferimentoData3.Name = "ADG_RiferimentoData3"
        Me.ADG_RiferimentoData3.Size = New System.Drawing.Size(54, 23)
        Me.ADG_RiferimentoData3.TabIndex = 233
        Me.ADG_RiferimentoData3.Value = ""
        Me.ADG_RiferimentoData3.zAllineaDx = False
        Me.ADG_RiferimentoData3.zCaption = "ADG_RiferimentoData3"
        Me.ADG_RiferimentoData3.zColoreBlu = False
        Me.ADG_RiferimentoData3.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoData3.zLunLabel = 0
        Me.ADG_RiferimentoData3.zMaiuscolo = False
        Me.ADG_RiferimentoData3.zMaxDecimali = 4
        Me.ADG_RiferimentoData3.zMaxLength = 10
        Me.ADG_RiferimentoData3.zMultiLine = False
        Me.ADG_RiferimentoData3.zNomeCampoField = ""
        Me.ADG_RiferimentoData3.zNumDecimali = 0
        Me.ADG_RiferimentoData3.zPriorita = 0
        Me.ADG_RiferimentoData3.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoData3.zTipo = GetType(Date)
        Me.ADG_RiferimentoData3.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoNumero3
        '
        Me.ADG_RiferimentoNumero3.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoNumero3.Location = New System.Drawing.Point(465, 95)
        Me.ADG_RiferimentoNumero3.Name = "ADG_RiferimentoNumero3"
        Me.ADG_RiferimentoNumero3.Size = New System.Drawing.Size(99, 23)
        Me.ADG_RiferimentoNumero3.TabIndex = 232
        Me.ADG_RiferimentoNumero3.Value = ""
        Me.ADG_RiferimentoNumero3.zAllineaDx = False
        Me.ADG_RiferimentoNumero3.zCaption = "ADG_RiferimentoNumero3"
        Me.ADG_RiferimentoNumero3.zColoreBlu = False
        Me.ADG_RiferimentoNumero3.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoNumero3.zLunLabel = 0
        Me.ADG_RiferimentoNumero3.zMaiuscolo = False
        Me.ADG_RiferimentoNumero3.zMaxDecimali = 4
        Me.ADG_RiferimentoNumero3.zMaxLength = 10
        Me.ADG_RiferimentoNumero3.zMultiLine = False
        Me.ADG_RiferimentoNumero3.zNomeCampoField = ""
        Me.ADG_RiferimentoNumero3.zNumDecimali = 0
        Me.ADG_RiferimentoNumero3.zPriorita = 0
        Me.ADG_RiferimentoNumero3.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoNumero3.zTipo = GetType(Decimal)
        Me.ADG_RiferimentoNumero3.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoTesto3
        '
        Me.ADG_RiferimentoTesto3.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoTesto3.Location = New System.Drawing.Point(122, 95)
        Me.ADG_RiferimentoTesto3.Name = "ADG_RiferimentoTesto3"
        Me.ADG_RiferimentoTesto3.Size = New System.Drawing.Size(337, 23)
        Me.ADG_RiferimentoTesto3.TabIndex = 231
        Me.ADG_RiferimentoTesto3.Value = ""
        Me.ADG_RiferimentoTesto3.zAllineaDx = False
        Me.ADG_RiferimentoTesto3.zCaption = "ADG_RiferimentoTesto3"
        Me.ADG_RiferimentoTesto3.zColoreBlu = False
        Me.ADG_RiferimentoTesto3.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoTesto3.zLunLabel = 0
        Me.ADG_RiferimentoTesto3.zMaiuscolo = False
        Me.ADG_RiferimentoTesto3.zMaxDecimali = -1
        Me.ADG_RiferimentoTesto3.zMaxLength = 60
        Me.ADG_RiferimentoTesto3.zMultiLine = False
        Me.ADG_RiferimentoTesto3.zNomeCampoField = ""
        Me.ADG_RiferimentoTesto3.zNumDecimali = 0
        Me.ADG_RiferimentoTesto3.zPriorita = 0
        Me.ADG_RiferimentoTesto3.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoTesto3.zTipo = GetType(String)
        Me.ADG_RiferimentoTesto3.zToolTipDescrizione = Nothing
        '
        'ADG_TipoDato3
        '
        Me.ADG_TipoDato3.BackColor = System.Drawing.Color.Transparent
        Me.ADG_TipoDato3.Location = New System.Drawing.Point(17, 96)
        Me.ADG_TipoDato3.Name = "ADG_TipoDato3"
        Me.ADG_TipoDato3.Size = New System.Drawing.Size(99, 23)
        Me.ADG_TipoDato3.TabIndex = 230
        Me.ADG_TipoDato3.Value = ""
        Me.ADG_TipoDato3.zAllineaDx = False
        Me.ADG_TipoDato3.zCaption = "ADG_TipoDato3"
        Me.ADG_TipoDato3.zColoreBlu = False
        Me.ADG_TipoDato3.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_TipoDato3.zLunLabel = 0
        Me.ADG_TipoDato3.zMaiuscolo = False
        Me.ADG_TipoDato3.zMaxDecimali = -1
        Me.ADG_TipoDato3.zMaxLength = 10
        Me.ADG_TipoDato3.zMultiLine = False
        Me.ADG_TipoDato3.zNomeCampoField = ""
        Me.ADG_TipoDato3.zNumDecimali = 0
        Me.ADG_TipoDato3.zPriorita = 0
        Me.ADG_TipoDato3.zRsData = "TaRigheADG"
        Me.ADG_TipoDato3.zTipo = GetType(String)
        Me.ADG_TipoDato3.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoData2
        '
        Me.ADG_RiferimentoData2.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoData2.Location = New System.Drawing.Point(570, 72)
        Me.ADG_RiferimentoData2.Name = "ADG_RiferimentoData2"
        Me.ADG_RiferimentoData2.Size = New System.Drawing.Size(54, 23)
        Me.ADG_RiferimentoData2.TabIndex = 229
        Me.ADG_RiferimentoData2.Value = ""
        Me.ADG_RiferimentoData2.zAllineaDx = False
        Me.ADG_RiferimentoData2.zCaption = "ADG_RiferimentoData2"
        Me.ADG_RiferimentoData2.zColoreBlu = False
        Me.ADG_RiferimentoData2.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoData2.zLunLabel = 0
        Me.ADG_RiferimentoData2.zMaiuscolo = False
        Me.ADG_RiferimentoData2.zMaxDecimali = 4
        Me.ADG_RiferimentoData2.zMaxLength = 10
        Me.ADG_RiferimentoData2.zMultiLine = False
        Me.ADG_RiferimentoData2.zNomeCampoField = ""
        Me.ADG_RiferimentoData2.zNumDecimali = 0
        Me.ADG_RiferimentoData2.zPriorita = 0
        Me.ADG_RiferimentoData2.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoData2.zTipo = GetType(Date)
        Me.ADG_RiferimentoData2.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoNumero2
        '
        Me.ADG_RiferimentoNumero2.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoNumero2.Location = New System.Drawing.Point(465, 71)
        Me.ADG_RiferimentoNumero2.Name = "ADG_RiferimentoNumero2"
        Me.ADG_RiferimentoNumero2.Size = New System.Drawing.Size(99, 23)
        Me.ADG_RiferimentoNumero2.TabIndex = 228
        Me.ADG_RiferimentoNumero2.Value = ""
        Me.ADG_RiferimentoNumero2.zAllineaDx = False
        Me.ADG_RiferimentoNumero2.zCaption = "ADG_RiferimentoNumero2"
        Me.ADG_RiferimentoNumero2.zColoreBlu = False
        Me.ADG_RiferimentoNumero2.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoNumero2.zLunLabel = 0
        Me.ADG_RiferimentoNumero2.zMaiuscolo = False
        Me.ADG_RiferimentoNumero2.zMaxDecimali = 4
        Me.ADG_RiferimentoNumero2.zMaxLength = 10
        Me.ADG_RiferimentoNumero2.zMultiLine = False
        Me.ADG_RiferimentoNumero2.zNomeCampoField = ""
        Me.ADG_RiferimentoNumero2.zNumDecimali = 0
        Me.ADG_RiferimentoNumero2.zPriorita = 0
        Me.ADG_RiferimentoNumero2.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoNumero2.zTipo = GetType(Decimal)
        Me.ADG_RiferimentoNumero2.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoTesto2
        '
        Me.ADG_RiferimentoTesto2.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoTesto2.Location = New System.Drawing.Point(122, 71)
        Me.ADG_RiferimentoTesto2.Name = "ADG_RiferimentoTesto2"
        Me.ADG_RiferimentoTesto2.Size = New System.Drawing.Size(337, 23)
        Me.ADG_RiferimentoTesto2.TabIndex = 227
        Me.ADG_RiferimentoTesto2.Value = ""
        Me.ADG_RiferimentoTesto2.zAllineaDx = False
        Me.ADG_RiferimentoTesto2.zCaption = "ADG_RiferimentoTesto2"
        Me.ADG_RiferimentoTesto2.zColoreBlu = False
        Me.ADG_RiferimentoTesto2.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoTesto2.zLunLabel = 0
        Me.ADG_RiferimentoTesto2.zMaiuscolo = False
        Me.ADG_RiferimentoTesto2.zMaxDecimali = -1
        Me.ADG_RiferimentoTesto2.zMaxLength = 60
        Me.ADG_RiferimentoTesto2.zMultiLine = False
        Me.ADG_RiferimentoTesto2.zNomeCampoField = ""
        Me.ADG_RiferimentoTesto2.zNumDecimali = 0
        Me.ADG_RiferimentoTesto2.zPriorita = 0
        Me.ADG_RiferimentoTesto2.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoTesto2.zTipo = GetType(String)
        Me.ADG_RiferimentoTesto2.zToolTipDescrizione = Nothing
        '
        'ADG_TipoDato2
        '
        Me.ADG_TipoDato2.BackColor = System.Drawing.Color.Transparent
        Me.ADG_TipoDato2.Location = New System.Drawing.Point(17, 72)
        Me.ADG_TipoDato2.Name = "ADG_TipoDato2"
        Me.ADG_TipoDato2.Size = New System.Drawing.Size(99, 23)
        Me.ADG_TipoDato2.TabIndex = 226
        Me.ADG_TipoDato2.Value = ""
        Me.ADG_TipoDato2.zAllineaDx = False
        Me.ADG_TipoDato2.zCaption = "ADG_TipoDato2"
        Me.ADG_TipoDato2.zColoreBlu = False
        Me.ADG_TipoDato2.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_TipoDato2.zLunLabel = 0
        Me.ADG_TipoDato2.zMaiuscolo = False
        Me.ADG_TipoDato2.zMaxDecimali = -1
        Me.ADG_TipoDato2.zMaxLength = 10
        Me.ADG_TipoDato2.zMultiLine = False
        Me.ADG_TipoDato2.zNomeCampoField = ""
        Me.ADG_TipoDato2.zNumDecimali = 0
        Me.ADG_TipoDato2.zPriorita = 0
        Me.ADG_TipoDato2.zRsData = "TaRigheADG"
        Me.ADG_TipoDato2.zTipo = GetType(String)
        Me.ADG_TipoDato2.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoData1
        '
        Me.ADG_RiferimentoData1.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoData1.Location = New System.Drawing.Point(570, 48)
        Me.ADG_RiferimentoData1.Name = "ADG_RiferimentoData1"
        Me.ADG_RiferimentoData1.Size = New System.Drawing.Size(54, 23)
        Me.ADG_RiferimentoData1.TabIndex = 225
        Me.ADG_RiferimentoData1.Value = ""
        Me.ADG_RiferimentoData1.zAllineaDx = False
        Me.ADG_RiferimentoData1.zCaption = "ADG_RiferimentoData1"
        Me.ADG_RiferimentoData1.zColoreBlu = False
        Me.ADG_RiferimentoData1.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoData1.zLunLabel = 0
        Me.ADG_RiferimentoData1.zMaiuscolo = False
        Me.ADG_RiferimentoData1.zMaxDecimali = 4
        Me.ADG_RiferimentoData1.zMaxLength = 10
        Me.ADG_RiferimentoData1.zMultiLine = False
        Me.ADG_RiferimentoData1.zNomeCampoField = ""
        Me.ADG_RiferimentoData1.zNumDecimali = 0
        Me.ADG_RiferimentoData1.zPriorita = 0
        Me.ADG_RiferimentoData1.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoData1.zTipo = GetType(Date)
        Me.ADG_RiferimentoData1.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoNumero1
        '
        Me.ADG_RiferimentoNumero1.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoNumero1.Location = New System.Drawing.Point(465, 47)
        Me.ADG_RiferimentoNumero1.Name = "ADG_RiferimentoNumero1"
        Me.ADG_RiferimentoNumero1.Size = New System.Drawing.Size(99, 23)
        Me.ADG_RiferimentoNumero1.TabIndex = 224
        Me.ADG_RiferimentoNumero1.Value = ""
        Me.ADG_RiferimentoNumero1.zAllineaDx = False
        Me.ADG_RiferimentoNumero1.zCaption = "ADG_RiferimentoNumero1"
        Me.ADG_RiferimentoNumero1.zColoreBlu = False
        Me.ADG_RiferimentoNumero1.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoNumero1.zLunLabel = 0
        Me.ADG_RiferimentoNumero1.zMaiuscolo = False
        Me.ADG_RiferimentoNumero1.zMaxDecimali = 4
        Me.ADG_RiferimentoNumero1.zMaxLength = 10
        Me.ADG_RiferimentoNumero1.zMultiLine = False
        Me.ADG_RiferimentoNumero1.zNomeCampoField = ""
        Me.ADG_RiferimentoNumero1.zNumDecimali = 0
        Me.ADG_RiferimentoNumero1.zPriorita = 0
        Me.ADG_RiferimentoNumero1.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoNumero1.zTipo = GetType(Decimal)
        Me.ADG_RiferimentoNumero1.zToolTipDescrizione = Nothing
        '
        'ADG_RiferimentoTesto1
        '
        Me.ADG_RiferimentoTesto1.BackColor = System.Drawing.Color.Transparent
        Me.ADG_RiferimentoTesto1.Location = New System.Drawing.Point(122, 47)
        Me.ADG_RiferimentoTesto1.Name = "ADG_RiferimentoTesto1"
        Me.ADG_RiferimentoTesto1.Size = New System.Drawing.Size(337, 23)
        Me.ADG_RiferimentoTesto1.TabIndex = 223
        Me.ADG_RiferimentoTesto1.Value = ""
        Me.ADG_RiferimentoTesto1.zAllineaDx = False
        Me.ADG_RiferimentoTesto1.zCaption = "ADG_RiferimentoTesto1"
        Me.ADG_RiferimentoTesto1.zColoreBlu = False
        Me.ADG_RiferimentoTesto1.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_RiferimentoTesto1.zLunLabel = 0
        Me.ADG_RiferimentoTesto1.zMaiuscolo = False
        Me.ADG_RiferimentoTesto1.zMaxDecimali = -1
        Me.ADG_RiferimentoTesto1.zMaxLength = 60
        Me.ADG_RiferimentoTesto1.zMultiLine = False
        Me.ADG_RiferimentoTesto1.zNomeCampoField = ""
        Me.ADG_RiferimentoTesto1.zNumDecimali = 0
        Me.ADG_RiferimentoTesto1.zPriorita = 0
        Me.ADG_RiferimentoTesto1.zRsData = "TaRigheADG"
        Me.ADG_RiferimentoTesto1.zTipo = GetType(String)
        Me.ADG_RiferimentoTesto1.zToolTipDescrizione = Nothing
        '
        'ADG_TipoDato1
        '
        Me.ADG_TipoDato1.BackColor = System.Drawing.Color.Transparent
        Me.ADG_TipoDato1.Location = New System.Drawing.Point(17, 48)
        Me.ADG_TipoDato1.Name = "ADG_TipoDato1"
        Me.ADG_TipoDato1.Size = New System.Drawing.Size(99, 23)
        Me.ADG_TipoDato1.TabIndex = 222
        Me.ADG_TipoDato1.Value = ""
        Me.ADG_TipoDato1.zAllineaDx = False
        Me.ADG_TipoDato1.zCaption = "ADG_TipoDato1"
        Me.ADG_TipoDato1.zColoreBlu = False
        Me.ADG_TipoDato1.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.ADG_TipoDato1.zLunLabel = 0
        Me.ADG_TipoDato1.zMaiuscolo = False
        Me.ADG_TipoDato1.zMaxDecimali = -1
        Me.ADG_TipoDato1.zMaxLength = 10
        Me.ADG_TipoDato1.zMultiLine = False
        Me.ADG_TipoDato1.zNomeCampoField = ""
        Me.ADG_TipoDato1.zNumDecimali = 0
        Me.ADG_TipoDato1.zPriorita = 0
        Me.ADG_TipoDato1.zRsData = "TaRigheADG"
        Me.ADG_TipoDato1.zTipo = GetType(String)
        Me.ADG_TipoDato1.zToolTipDescrizione = Nothing
        '
        'pBarcode
        '
        Me.pBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pBarcode.ForeColor = System.Drawing.Color.Blue
        Me.pBarcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft

    End Sub

End Class
