Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart2()
        '
        'CSCorpo
        '
        Me.CSCorpo.Name = "CSCorpo"
        Me.CSCorpo.Size = New System.Drawing.Size(25, 18)
        Me.CSCorpo.TabIndex = 715
        Me.CSCorpo.Value = ""
        Me.CSCorpo.zAllineaDx = True
        Me.CSCorpo.zCaption = "cs"
        Me.CSCorpo.zColoreBlu = False
        Me.CSCorpo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CSCorpo.zLunLabel = 15
        Me.CSCorpo.zMaiuscolo = False
        Me.CSCorpo.zMaxDecimali = -1
        Me.CSCorpo.zMaxLength = 32767
        Me.CSCorpo.zMultiLine = False
        Me.CSCorpo.zNomeCampoField = "CS"
        Me.CSCorpo.zNumDecimali = 0
        Me.CSCorpo.zPriorita = 0
        Me.CSCorpo.zRsData = "TaRigheCorpo"
        Me.CSCorpo.zTipo = GetType(String)
        Me.CSCorpo.zToolTipDescrizione = Nothing
        '
        'NlCorpo
        '
        Me.NlCorpo.BackColor = System.Drawing.Color.Transparent
        Me.NlCorpo.Enabled = False
        Me.NlCorpo.Location = New System.Drawing.Point(735, 13)
        Me.NlCorpo.Name = "NlCorpo"
        Me.NlCorpo.Size = New System.Drawing.Size(49, 18)
        Me.NlCorpo.TabIndex = 46
        Me.NlCorpo.Value = ""
        Me.NlCorpo.zAllineaDx = True
        Me.NlCorpo.zCaption = "nl"
        Me.NlCorpo.zColoreBlu = False
        Me.NlCorpo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.NlCorpo.zLunLabel = 13
        Me.NlCorpo.zMaiuscolo = False
        Me.NlCorpo.zMaxDecimali = -1
        Me.NlCorpo.zMaxLength = 32767
        Me.NlCorpo.zMultiLine = False
        Me.NlCorpo.zNomeCampoField = "NL"
        Me.NlCorpo.zNumDecimali = 0
        Me.NlCorpo.zPriorita = 0
        Me.NlCorpo.zRsData = "TaRigheCorpo"
        Me.NlCorpo.zTipo = GetType(String)
        Me.NlCorpo.zToolTipDescrizione = Nothing
        '
        'LDuplicaRigaPrec
        '
        Me.LDuplicaRigaPrec.AutoSize = True
        Me.LDuplicaRigaPrec.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LDuplicaRigaPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LDuplicaRigaPrec.ForeColor = System.Drawing.Color.Blue
        Me.LDuplicaRigaPrec.Location = New System.Drawing.Point(229, 15)
        Me.LDuplicaRigaPrec.Name = "LDuplicaRigaPrec"
        Me.LDuplicaRigaPrec.Size = New System.Drawing.Size(90, 13)
        Me.LDuplicaRigaPrec.TabIndex = 531
        Me.LDuplicaRigaPrec.Text = "duplica ultima riga"
        Me.LDuplicaRigaPrec.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'PosiCorpo
        '
        Me.PosiCorpo.BackColor = System.Drawing.Color.Transparent
        Me.PosiCorpo.Location = New System.Drawing.Point(668, 13)
        Me.PosiCorpo.Name = "PosiCorpo"
        Me.PosiCorpo.Size = New System.Drawing.Size(63, 20)
        Me.PosiCorpo.TabIndex = 11
        Me.PosiCorpo.Value = ""
        Me.PosiCorpo.zAllineaDx = True
        Me.PosiCorpo.zCaption = "posi"
        Me.PosiCorpo.zColoreBlu = False
        Me.PosiCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.PosiCorpo.zLunLabel = 30
        Me.PosiCorpo.zMaiuscolo = False
        Me.PosiCorpo.zMaxDecimali = -1
        Me.PosiCorpo.zMaxLength = 32767
        Me.PosiCorpo.zMultiLine = False
        Me.PosiCorpo.zNomeCampoField = "posi"
        Me.PosiCorpo.zNumDecimali = 0
        Me.PosiCorpo.zPriorita = 0
        Me.PosiCorpo.zRsData = "TaRigheCorpo"
        Me.PosiCorpo.zTipo = GetType(String)
        Me.PosiCorpo.zToolTipDescrizione = Nothing
        '
        'Escludo
        '
        Me.Escludo.BackColor = System.Drawing.Color.Transparent
        Me.Escludo.Location = New System.Drawing.Point(492, 15)
        Me.Escludo.Margin = New System.Windows.Forms.Padding(4)
        Me.Escludo.Name = "Escludo"
        Me.Escludo.Size = New System.Drawing.Size(112, 18)
        Me.Escludo.TabIndex = 708
        Me.Escludo.Value = ""
        Me.Escludo.zAllineaDx = False
        Me.Escludo.zCaption = "escludo da fatturazione"
        Me.Escludo.zColoreBlu = False
        Me.Escludo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Escludo.zLunLabel = 120
        Me.Escludo.zMaiuscolo = False
        Me.Escludo.zMaxDecimali = -1
        Me.Escludo.zMaxLength = 32767
        Me.Escludo.zMultiLine = False
        Me.Escludo.zNomeCampoField = Nothing
        Me.Escludo.zNumDecimali = 0
        Me.Escludo.zPriorita = 0
        Me.Escludo.zRsData = "TaRigheCorpo"
        Me.Escludo.zTipo = GetType(Boolean)
        Me.Escludo.zToolTipDescrizione = Nothing
        '
        'SolaIva
        '
        Me.SolaIva.BackColor = System.Drawing.Color.Transparent
        Me.SolaIva.Location = New System.Drawing.Point(607, 13)
        Me.SolaIva.Name = "SolaIva"
        Me.SolaIva.Size = New System.Drawing.Size(61, 18)
        Me.SolaIva.TabIndex = 214
        Me.SolaIva.Value = ""
        Me.SolaIva.zAllineaDx = False
        Me.SolaIva.zCaption = "sola iva"
        Me.SolaIva.zColoreBlu = False
        Me.SolaIva.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SolaIva.zLunLabel = 0
        Me.SolaIva.zMaiuscolo = False
        Me.SolaIva.zMaxDecimali = 3
        Me.SolaIva.zMaxLength = 32767
        Me.SolaIva.zMultiLine = False
        Me.SolaIva.zNomeCampoField = "SolaIva"
        Me.SolaIva.zNumDecimali = 0
        Me.SolaIva.zPriorita = 0
        Me.SolaIva.zRsData = "TaRigheCorpo"
        Me.SolaIva.zTipo = GetType(Boolean)
        Me.SolaIva.zToolTipDescrizione = Nothing
        '
        'pChiudiRiga
        '
        Me.pChiudiRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiRiga.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRiga.Location = New System.Drawing.Point(874, 9)
        Me.pChiudiRiga.Name = "pChiudiRiga"
        Me.pChiudiRiga.Size = New System.Drawing.Size(21, 21)
        Me.pChiudiRiga.TabIndex = 239
        Me.pChiudiRiga.Text = "X"
        Me.pChiudiRiga.UseVisualStyleBackColor = True
        '
        'TipoDocCorpo
        '
        Me.TipoDocCorpo.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocCorpo.Enabled = False
        Me.TipoDocCorpo.Location = New System.Drawing.Point(868, 14)
        Me.TipoDocCorpo.Name = "TipoDocCorpo"
        Me.TipoDocCorpo.Size = New System.Drawing.Size(25, 18)
        Me.TipoDocCorpo.TabIndex = 70
        Me.TipoDocCorpo.Value = ""
        Me.TipoDocCorpo.Visible = False
        Me.TipoDocCorpo.zAllineaDx = False
        Me.TipoDocCorpo.zCaption = "TipoDocCorpo"
        Me.TipoDocCorpo.zColoreBlu = False
        Me.TipoDocCorpo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TipoDocCorpo.zLunLabel = 0
        Me.TipoDocCorpo.zMaiuscolo = False
        Me.TipoDocCorpo.zMaxDecimali = -1
        Me.TipoDocCorpo.zMaxLength = 4
        Me.TipoDocCorpo.zMultiLine = False
        Me.TipoDocCorpo.zNomeCampoField = "TipoDoc"
        Me.TipoDocCorpo.zNumDecimali = 2
        Me.TipoDocCorpo.zPriorita = 0
        Me.TipoDocCorpo.zRsData = "TaRigheCorpo"
        Me.TipoDocCorpo.zTipo = GetType(String)
        Me.TipoDocCorpo.zToolTipDescrizione = Nothing
        '
        'TabControlDatiRiga
        '
        Me.TabControlDatiRiga.Controls.Add(Me.TabPageDatiPrincipali)
        Me.TabControlDatiRiga.Controls.Add(Me.TabPageAltro)
        Me.TabControlDatiRiga.Controls.Add(Me.TabPageDatiGestionali)
        Me.TabControlDatiRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlDatiRiga.Location = New System.Drawing.Point(4, 13)
        Me.TabControlDatiRiga.Name = "TabControlDatiRiga"
        Me.TabControlDatiRiga.SelectedIndex = 0
        Me.TabControlDatiRiga.Size = New System.Drawing.Size(891, 187)
        Me.TabControlDatiRiga.TabIndex = 532
        '
        'TabPageDatiPrincipali
        '
        Me.TabPageDatiPrincipali.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDatiPrincipali.Controls.Add(Me.DescrPrezzi)
        Me.TabPageDatiPrincipali.Controls.Add(Me.PanelDtConsPrev)
        Me.TabPageDatiPrincipali.Controls.Add(Me.PanelUmx)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label41)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label40)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CassaPrevCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.LProdottiRecenti)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CodPrCliCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.PanelRitCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label1)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CodIvaCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.ContoCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Sc1Corpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Sc2Corpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.PrezzoCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label10)
        Me.TabPageDatiPrincipali.Controls.Add(Me.QuantitaCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label2)
        Me.TabPageDatiPrincipali.Controls.Add(Me.ImportoCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CodiceRigaCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.TbDescrCodIva)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CheckRitCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Sc3Corpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.ProvvCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label25)
        Me.TabPageDatiPrincipali.Controls.Add(Me.Label6)
        Me.TabPageDatiPrincipali.Controls.Add(Me.UMCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CdCCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.LabelDescrContoCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.DescrizioneCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.PanelLotto)
        Me.TabPageDatiPrincipali.Controls.Add(Me.CfpCorpo)
        Me.TabPageDatiPrincipali.Controls.Add(Me.VediPrezzi)
        Me.TabPageDatiPrincipali.Location = New System.Drawing.Point(4, 24)
        Me.TabPageDatiPrincipali.Name = "TabPageDatiPrincipali"
        Me.TabPageDatiPrincipali.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDatiPrincipali.Size = New System.Drawing.Size(883, 159)
        Me.TabPageDatiPrincipali.TabIndex = 0
        Me.TabPageDatiPrincipali.Text = "Dati principali"
        '
        'DescrPrezzi
        '
        Me.DescrPrezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescrPrezzi.Location = New System.Drawing.Point(419, 49)
        Me.DescrPrezzi.Name = "DescrPrezzi"
        Me.DescrPrezzi.Size = New System.Drawing.Size(61, 27)
        Me.DescrPrezzi.TabIndex = 774
        Me.DescrPrezzi.Text = "DescrPrezzi non visible"
        Me.DescrPrezzi.Visible = False
        '
        'PanelDtConsPrev
        '
        Me.PanelDtConsPrev.Controls.Add(Me.Label45)
        Me.PanelDtConsPrev.Controls.Add(Me.DtConsPrevCorpo)
        Me.PanelDtConsPrev.Location = New System.Drawing.Point(223, 117)
        Me.PanelDtConsPrev.Name = "PanelDtConsPrev"
        Me.PanelDtConsPrev.Size = New System.Drawing.Size(84, 39)
        Me.PanelDtConsPrev.TabIndex = 773
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(2, 2)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(82, 13)
        Me.Label45.TabIndex = 769
        Me.Label45.Text = "Consegna prev."
        '
        'DtConsPrevCorpo
        '
        Me.DtConsPrevCorpo.BackColor = System.Drawing.Color.Transparent
        Me.DtConsPrevCorpo.Location = New System.Drawing.Point(13, 16)
        Me.DtConsPrevCorpo.Name = "DtConsPrevCorpo"
        Me.DtConsPrevCorpo.Size = New System.Drawing.Size(56, 20)
        Me.DtConsPrevCorpo.TabIndex = 721
        Me.DtConsPrevCorpo.Value = ""
        Me.DtConsPrevCorpo.zAllineaDx = False
        Me.DtConsPrevCorpo.zCaption = "Consegna prevista"
        Me.DtConsPrevCorpo.zColoreBlu = False
        Me.DtConsPrevCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtConsPrevCorpo.zLunLabel = 0
        Me.DtConsPrevCorpo.zMaiuscolo = True
        Me.DtConsPrevCorpo.zMaxDecimali = -1
        Me.DtConsPrevCorpo.zMaxLength = 32767
        Me.DtConsPrevCorpo.zMultiLine = False
        Me.DtConsPrevCorpo.zNomeCampoField = "DtConsPrev"
        Me.DtConsPrevCorpo.zNumDecimali = 0
        Me.DtConsPrevCorpo.zPriorita = 0
        Me.DtConsPrevCorpo.zRsData = "TaRigheCorpo"
        Me.DtConsPrevCorpo.zTipo = GetType(Date)
        Me.DtConsPrevCorpo.zToolTipDescrizione = Nothing
        '
        'PanelUmx
        '
        Me.PanelUmx.Controls.Add(Me.VarieUmx)
        Me.PanelUmx.Controls.Add(Me.LabelVarieUmx)
        Me.PanelUmx.Controls.Add(Me.PesoUmx)
        Me.PanelUmx.Controls.Add(Me.ConvUmx)
        Me.PanelUmx.Controls.Add(Me.QuantitaUmx)
        Me.PanelUmx.Controls.Add(Me.Umx)
        Me.PanelUmx.Controls.Add(Me.Label43)
        Me.PanelUmx.Location = New System.Drawing.Point(369, 79)
        Me.PanelUmx.Name = "PanelUmx"
        Me.PanelUmx.Size = New System.Drawing.Size(272, 41)
        Me.PanelUmx.TabIndex = 216
        Me.PanelUmx.TabStop = True
        '
        'VarieUmx
        '
        Me.VarieUmx.BackColor = System.Drawing.Color.Transparent
        Me.VarieUmx.Location = New System.Drawing.Point(219, 15)
        Me.VarieUmx.Name = "VarieUmx"
        Me.VarieUmx.Size = New System.Drawing.Size(45, 23)
        Me.VarieUmx.TabIndex = 220
        Me.VarieUmx.Value = ""
        Me.VarieUmx.zAllineaDx = False
        Me.VarieUmx.zCaption = "VarieUmx"
        Me.VarieUmx.zColoreBlu = False
        Me.VarieUmx.zDimensione = BrariZa.Varie.Dimensioni.Molto_Piccola
        Me.VarieUmx.zLunLabel = 0
        Me.VarieUmx.zMaiuscolo = False
        Me.VarieUmx.zMaxDecimali = 0
        Me.VarieUmx.zMaxLength = 32767
        Me.VarieUmx.zMultiLine = False
        Me.VarieUmx.zNomeCampoField = ""
        Me.VarieUmx.zNumDecimali = 0
        Me.VarieUmx.zPriorita = 0
        Me.VarieUmx.zRsData = "TaRigheCorpo"
        Me.VarieUmx.zTipo = GetType(Decimal)
        Me.VarieUmx.zToolTipDescrizione = Nothing
        '
        'LabelVarieUmx
        '
        Me.LabelVarieUmx.Location = New System.Drawing.Point(223, 0)
        Me.LabelVarieUmx.Name = "LabelVarieUmx"
        Me.LabelVarieUmx.Size = New System.Drawing.Size(43, 18)
        Me.LabelVarieUmx.TabIndex = 221
        Me.LabelVarieUmx.Text = "Varie"
        '
        'PesoUmx
        '
        Me.PesoUmx.BackColor = System.Drawing.Color.Transparent
        Me.PesoUmx.Location = New System.Drawing.Point(157, 15)
        Me.PesoUmx.Name = "PesoUmx"
        Me.PesoUmx.Size = New System.Drawing.Size(48, 23)
        Me.PesoUmx.TabIndex = 219
        Me.PesoUmx.Value = ""
        Me.PesoUmx.zAllineaDx = False
        Me.PesoUmx.zCaption = "PesoUmx"
        Me.PesoUmx.zColoreBlu = False
        Me.PesoUmx.zDimensione = BrariZa.Varie.Dimensioni.Molto_Piccola
        Me.PesoUmx.zLunLabel = 0
        Me.PesoUmx.zMaiuscolo = False
        Me.PesoUmx.zMaxDecimali = 3
        Me.PesoUmx.zMaxLength = 32767
        Me.PesoUmx.zMultiLine = False
        Me.PesoUmx.zNomeCampoField = ""
        Me.PesoUmx.zNumDecimali = 0
        Me.PesoUmx.zPriorita = 0
        Me.PesoUmx.zRsData = "TaRigheCorpo"
        Me.PesoUmx.zTipo = GetType(Decimal)
        Me.PesoUmx.zToolTipDescrizione = Nothing
        '
        'ConvUmx
        '
        Me.ConvUmx.BackColor = System.Drawing.Color.Transparent
        Me.ConvUmx.Location = New System.Drawing.Point(47, 15)
        Me.ConvUmx.Name = "ConvUmx"
        Me.ConvUmx.Size = New System.Drawing.Size(43, 23)
        Me.ConvUmx.TabIndex = 217
        Me.ConvUmx.Value = ""
        Me.ConvUmx.zAllineaDx = False
        Me.ConvUmx.zCaption = "ConvUmx"
        Me.ConvUmx.zColoreBlu = False
        Me.ConvUmx.zDimensione = BrariZa.Varie.Dimensioni.Molto_Piccola
        Me.ConvUmx.zLunLabel = 0
        Me.ConvUmx.zMaiuscolo = False
        Me.ConvUmx.zMaxDecimali = 0
        Me.ConvUmx.zMaxLength = 32767
        Me.ConvUmx.zMultiLine = False
        Me.ConvUmx.zNomeCampoField = ""
        Me.ConvUmx.zNumDecimali = 0
        Me.ConvUmx.zPriorita = 0
        Me.ConvUmx.zRsData = "TaRigheCorpo"
        Me.ConvUmx.zTipo = GetType(Decimal)
        Me.ConvUmx.zToolTipDescrizione = Nothing
        '
        'QuantitaUmx
        '
        Me.QuantitaUmx.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaUmx.Location = New System.Drawing.Point(97, 15)
        Me.QuantitaUmx.Name = "QuantitaUmx"
        Me.QuantitaUmx.Size = New System.Drawing.Size(52, 23)
        Me.QuantitaUmx.TabIndex = 218
        Me.QuantitaUmx.Value = ""
        Me.QuantitaUmx.zAllineaDx = False
        Me.QuantitaUmx.zCaption = "QuantitaUmx"
        Me.QuantitaUmx.zColoreBlu = False
        Me.QuantitaUmx.zDimensione = BrariZa.Varie.Dimensioni.Molto_Piccola
        Me.QuantitaUmx.zLunLabel = 0
        Me.QuantitaUmx.zMaiuscolo = False
        Me.QuantitaUmx.zMaxDecimali = 0
        Me.QuantitaUmx.zMaxLength = 32767
        Me.QuantitaUmx.zMultiLine = False
        Me.QuantitaUmx.zNomeCampoField = ""
        Me.QuantitaUmx.zNumDecimali = 0
        Me.QuantitaUmx.zPriorita = 0
        Me.QuantitaUmx.zRsData = "TaRigheCorpo"
        Me.QuantitaUmx.zTipo = GetType(Decimal)
        Me.QuantitaUmx.zToolTipDescrizione = Nothing
        '
        'Umx
        '
        Me.Umx.BackColor = System.Drawing.Color.Transparent
        Me.Umx.Location = New System.Drawing.Point(2, 13)
        Me.Umx.Name = "Umx"
        Me.Umx.Size = New System.Drawing.Size(41, 27)
        Me.Umx.TabIndex = 216
        Me.Umx.Value = ""
        Me.Umx.zAllineaDx = False
        Me.Umx.zCaption = "Umx"
        Me.Umx.zColoreBlu = False
        Me.Umx.zDimensione = BrariZa.Varie.Dimensioni.Molto_Piccola
        Me.Umx.zLunLabel = 0
        Me.Umx.zMaiuscolo = False
        Me.Umx.zMaxDecimali = -1
        Me.Umx.zMaxLength = 32767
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
        Me.Label43.Location = New System.Drawing.Point(1, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(224, 18)
        Me.Label43.TabIndex = 216
        Me.Label43.Text = "Umx    ConvUmx  quantita  peso x Umx"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label41.Location = New System.Drawing.Point(239, 5)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(406, 17)
        Me.Label41.TabIndex = 730
        Me.Label41.Text = "u.m.     quantità      prezzo       %sconti          importo      cod.iva"
        Me.Label41.zDimensione = BrariZa.Varie.Dimensioni.Media
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label40.Location = New System.Drawing.Point(147, 6)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 17)
        Me.Label40.TabIndex = 729
        Me.Label40.Text = "rif.cli/for"
        Me.Label40.zDimensione = BrariZa.Varie.Dimensioni.Media
        '
        'CassaPrevCorpo
        '
        Me.CassaPrevCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CassaPrevCorpo.Location = New System.Drawing.Point(861, 47)
        Me.CassaPrevCorpo.Name = "CassaPrevCorpo"
        Me.CassaPrevCorpo.Size = New System.Drawing.Size(10, 20)
        Me.CassaPrevCorpo.TabIndex = 728
        Me.CassaPrevCorpo.Value = ""
        Me.CassaPrevCorpo.zAllineaDx = False
        Me.CassaPrevCorpo.zCaption = "CassaPrevCorpo"
        Me.CassaPrevCorpo.zColoreBlu = False
        Me.CassaPrevCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CassaPrevCorpo.zLunLabel = 0
        Me.CassaPrevCorpo.zMaiuscolo = False
        Me.CassaPrevCorpo.zMaxDecimali = -1
        Me.CassaPrevCorpo.zMaxLength = 32767
        Me.CassaPrevCorpo.zMultiLine = False
        Me.CassaPrevCorpo.zNomeCampoField = "CassaPrev"
        Me.CassaPrevCorpo.zNumDecimali = 0
        Me.CassaPrevCorpo.zPriorita = 0
        Me.CassaPrevCorpo.zRsData = "TaRigheCorpo"
        Me.CassaPrevCorpo.zTipo = GetType(Boolean)
        Me.CassaPrevCorpo.zToolTipDescrizione = Nothing
        '
        'LProdottiRecenti
        '
        Me.LProdottiRecenti.BackColor = System.Drawing.SystemColors.Control
        Me.LProdottiRecenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LProdottiRecenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LProdottiRecenti.ForeColor = System.Drawing.Color.Sienna
        Me.LProdottiRecenti.Location = New System.Drawing.Point(63, 6)
        Me.LProdottiRecenti.Name = "LProdottiRecenti"
        Me.LProdottiRecenti.Size = New System.Drawing.Size(76, 16)
        Me.LProdottiRecenti.TabIndex = 727
        Me.LProdottiRecenti.Text = "prodotti recenti"
        Me.LProdottiRecenti.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'CodPrCliCorpo
        '
        Me.CodPrCliCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CodPrCliCorpo.Location = New System.Drawing.Point(147, 23)
        Me.CodPrCliCorpo.Name = "CodPrCliCorpo"
        Me.CodPrCliCorpo.Size = New System.Drawing.Size(93, 23)
        Me.CodPrCliCorpo.TabIndex = 204
        Me.CodPrCliCorpo.Value = ""
        Me.CodPrCliCorpo.zAllineaDx = False
        Me.CodPrCliCorpo.zCaption = "riferimento cliente"
        Me.CodPrCliCorpo.zColoreBlu = False
        Me.CodPrCliCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CodPrCliCorpo.zLunLabel = 0
        Me.CodPrCliCorpo.zMaiuscolo = False
        Me.CodPrCliCorpo.zMaxDecimali = -1
        Me.CodPrCliCorpo.zMaxLength = 32767
        Me.CodPrCliCorpo.zMultiLine = False
        Me.CodPrCliCorpo.zNomeCampoField = "CodPrCli"
        Me.CodPrCliCorpo.zNumDecimali = 0
        Me.CodPrCliCorpo.zPriorita = 0
        Me.CodPrCliCorpo.zRsData = "TaRigheCorpo"
        Me.CodPrCliCorpo.zTipo = GetType(String)
        Me.CodPrCliCorpo.zToolTipDescrizione = Nothing
        '
        'PanelRitCorpo
        '
        Me.PanelRitCorpo.AutoScroll = True
        Me.PanelRitCorpo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRitCorpo.Controls.Add(Me.Label3)
        Me.PanelRitCorpo.Controls.Add(Me.ContoRitBCorpo)
        Me.PanelRitCorpo.Controls.Add(Me.ImpRitBCorpo)
        Me.PanelRitCorpo.Controls.Add(Me.RitBCorpo)
        Me.PanelRitCorpo.Controls.Add(Me.ContoRitACorpo)
        Me.PanelRitCorpo.Controls.Add(Me.ImpRitACorpo)
        Me.PanelRitCorpo.Controls.Add(Me.RitACorpo)
        Me.PanelRitCorpo.Location = New System.Drawing.Point(646, 79)
        Me.PanelRitCorpo.Name = "PanelRitCorpo"
        Me.PanelRitCorpo.Size = New System.Drawing.Size(234, 77)
        Me.PanelRitCorpo.TabIndex = 215
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label3.Location = New System.Drawing.Point(10, -1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(218, 13)
        Me.Label3.TabIndex = 533
        Me.Label3.Text = "cod.rit.                              importo        *conto"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'ContoRitBCorpo
        '
        Me.ContoRitBCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitBCorpo.Location = New System.Drawing.Point(187, 37)
        Me.ContoRitBCorpo.Name = "ContoRitBCorpo"
        Me.ContoRitBCorpo.Size = New System.Drawing.Size(227, 20)
        Me.ContoRitBCorpo.TabIndex = 220
        Me.ContoRitBCorpo.Value = ""
        Me.ContoRitBCorpo.zAllineaDx = False
        Me.ContoRitBCorpo.zCaption = "ContoRitBCorpo"
        Me.ContoRitBCorpo.zColoreBlu = False
        Me.ContoRitBCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoRitBCorpo.zEsceAncheSeNonEsiste = False
        Me.ContoRitBCorpo.zEventoBinocolo = True
        Me.ContoRitBCorpo.zINIfile = ""
        Me.ContoRitBCorpo.zLunCod = 60
        Me.ContoRitBCorpo.zLunLabel = 0
        Me.ContoRitBCorpo.zMaiuscolo = True
        Me.ContoRitBCorpo.zMaxLength = 32767
        Me.ContoRitBCorpo.zNomeCampoDescr = "descrizione1"
        Me.ContoRitBCorpo.zNomeCampoDescr1 = ""
        Me.ContoRitBCorpo.zNomeCampoField = "ContoRitB"
        Me.ContoRitBCorpo.zNomeCampoIngresso = "cod"
        Me.ContoRitBCorpo.zObbligatorio = False
        Me.ContoRitBCorpo.zOrderBy = "cod"
        Me.ContoRitBCorpo.zOrdineDescrescente = False
        Me.ContoRitBCorpo.zPriorita = 0
        Me.ContoRitBCorpo.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitBCorpo.zRsData = "TaRigheCorpo"
        Me.ContoRitBCorpo.zSt = Nothing
        Me.ContoRitBCorpo.zTipo = GetType(String)
        Me.ContoRitBCorpo.zTitolo = "Inrerrogazione tipi ritenute"
        Me.ContoRitBCorpo.zToolTipDescrizione = Nothing
        Me.ContoRitBCorpo.zTrePt = False
        '
        'ImpRitBCorpo
        '
        Me.ImpRitBCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitBCorpo.Location = New System.Drawing.Point(127, 37)
        Me.ImpRitBCorpo.Name = "ImpRitBCorpo"
        Me.ImpRitBCorpo.Size = New System.Drawing.Size(58, 20)
        Me.ImpRitBCorpo.TabIndex = 2219
        Me.ImpRitBCorpo.Value = ""
        Me.ImpRitBCorpo.zAllineaDx = False
        Me.ImpRitBCorpo.zCaption = "ImpRitBCorpo"
        Me.ImpRitBCorpo.zColoreBlu = False
        Me.ImpRitBCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImpRitBCorpo.zLunLabel = 0
        Me.ImpRitBCorpo.zMaiuscolo = False
        Me.ImpRitBCorpo.zMaxDecimali = -1
        Me.ImpRitBCorpo.zMaxLength = 32767
        Me.ImpRitBCorpo.zMultiLine = False
        Me.ImpRitBCorpo.zNomeCampoField = "ImpRitB"
        Me.ImpRitBCorpo.zNumDecimali = 2
        Me.ImpRitBCorpo.zPriorita = 0
        Me.ImpRitBCorpo.zRsData = "TaRigheCorpo"
        Me.ImpRitBCorpo.zTipo = GetType(Decimal)
        Me.ImpRitBCorpo.zToolTipDescrizione = Nothing
        '
        'RitBCorpo
        '
        Me.RitBCorpo.BackColor = System.Drawing.Color.Transparent
        Me.RitBCorpo.Location = New System.Drawing.Point(3, 35)
        Me.RitBCorpo.Name = "RitBCorpo"
        Me.RitBCorpo.Size = New System.Drawing.Size(124, 20)
        Me.RitBCorpo.TabIndex = 2218
        Me.RitBCorpo.Value = ""
        Me.RitBCorpo.zAllineaDx = False
        Me.RitBCorpo.zCaption = "RitBCorpo"
        Me.RitBCorpo.zColoreBlu = False
        Me.RitBCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RitBCorpo.zEsceAncheSeNonEsiste = False
        Me.RitBCorpo.zEventoBinocolo = False
        Me.RitBCorpo.zINIfile = ""
        Me.RitBCorpo.zLunCod = 33
        Me.RitBCorpo.zLunLabel = 0
        Me.RitBCorpo.zMaiuscolo = True
        Me.RitBCorpo.zMaxLength = 32767
        Me.RitBCorpo.zNomeCampoDescr = "descrizione"
        Me.RitBCorpo.zNomeCampoDescr1 = ""
        Me.RitBCorpo.zNomeCampoField = "RitB"
        Me.RitBCorpo.zNomeCampoIngresso = "cod"
        Me.RitBCorpo.zObbligatorio = False
        Me.RitBCorpo.zOrderBy = "cod"
        Me.RitBCorpo.zOrdineDescrescente = False
        Me.RitBCorpo.zPriorita = 0
        Me.RitBCorpo.zRecordSource = "Select * from zRitenute"
        Me.RitBCorpo.zRsData = "TaRigheCorpo"
        Me.RitBCorpo.zSt = Nothing
        Me.RitBCorpo.zTipo = GetType(String)
        Me.RitBCorpo.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitBCorpo.zToolTipDescrizione = Nothing
        Me.RitBCorpo.zTrePt = False
        '
        'ContoRitACorpo
        '
        Me.ContoRitACorpo.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitACorpo.Location = New System.Drawing.Point(187, 13)
        Me.ContoRitACorpo.Name = "ContoRitACorpo"
        Me.ContoRitACorpo.Size = New System.Drawing.Size(227, 24)
        Me.ContoRitACorpo.TabIndex = 2217
        Me.ContoRitACorpo.Value = ""
        Me.ContoRitACorpo.zAllineaDx = False
        Me.ContoRitACorpo.zCaption = "ContoRitACorpo"
        Me.ContoRitACorpo.zColoreBlu = False
        Me.ContoRitACorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoRitACorpo.zEsceAncheSeNonEsiste = False
        Me.ContoRitACorpo.zEventoBinocolo = True
        Me.ContoRitACorpo.zINIfile = ""
        Me.ContoRitACorpo.zLunCod = 60
        Me.ContoRitACorpo.zLunLabel = 0
        Me.ContoRitACorpo.zMaiuscolo = True
        Me.ContoRitACorpo.zMaxLength = 32767
        Me.ContoRitACorpo.zNomeCampoDescr = "descrizione1"
        Me.ContoRitACorpo.zNomeCampoDescr1 = ""
        Me.ContoRitACorpo.zNomeCampoField = "ContoRitA"
        Me.ContoRitACorpo.zNomeCampoIngresso = "cod"
        Me.ContoRitACorpo.zObbligatorio = False
        Me.ContoRitACorpo.zOrderBy = "cod"
        Me.ContoRitACorpo.zOrdineDescrescente = False
        Me.ContoRitACorpo.zPriorita = 0
        Me.ContoRitACorpo.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitACorpo.zRsData = "TaRigheCorpo"
        Me.ContoRitACorpo.zSt = Nothing
        Me.ContoRitACorpo.zTipo = GetType(String)
        Me.ContoRitACorpo.zTitolo = "Inrerrogazione tipi ritenute"
        Me.ContoRitACorpo.zToolTipDescrizione = Nothing
        Me.ContoRitACorpo.zTrePt = False
        '
        'ImpRitACorpo
        '
        Me.ImpRitACorpo.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitACorpo.Location = New System.Drawing.Point(127, 15)
        Me.ImpRitACorpo.Name = "ImpRitACorpo"
        Me.ImpRitACorpo.Size = New System.Drawing.Size(58, 20)
        Me.ImpRitACorpo.TabIndex = 2216
        Me.ImpRitACorpo.Value = ""
        Me.ImpRitACorpo.zAllineaDx = False
        Me.ImpRitACorpo.zCaption = "ImpRitACorpo"
        Me.ImpRitACorpo.zColoreBlu = False
        Me.ImpRitACorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImpRitACorpo.zLunLabel = 0
        Me.ImpRitACorpo.zMaiuscolo = False
        Me.ImpRitACorpo.zMaxDecimali = -1
        Me.ImpRitACorpo.zMaxLength = 32767
        Me.ImpRitACorpo.zMultiLine = False
        Me.ImpRitACorpo.zNomeCampoField = "ImpRitA"
        Me.ImpRitACorpo.zNumDecimali = 2
        Me.ImpRitACorpo.zPriorita = 0
        Me.ImpRitACorpo.zRsData = "TaRigheCorpo"
        Me.ImpRitACorpo.zTipo = GetType(Decimal)
        Me.ImpRitACorpo.zToolTipDescrizione = Nothing
        '
        'RitACorpo
        '
        Me.RitACorpo.BackColor = System.Drawing.Color.Transparent
        Me.RitACorpo.Location = New System.Drawing.Point(3, 14)
        Me.RitACorpo.Name = "RitACorpo"
        Me.RitACorpo.Size = New System.Drawing.Size(124, 20)
        Me.RitACorpo.TabIndex = 2215
        Me.RitACorpo.Value = ""
        Me.RitACorpo.zAllineaDx = False
        Me.RitACorpo.zCaption = "RitACorpo"
        Me.RitACorpo.zColoreBlu = False
        Me.RitACorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RitACorpo.zEsceAncheSeNonEsiste = False
        Me.RitACorpo.zEventoBinocolo = False
        Me.RitACorpo.zINIfile = ""
        Me.RitACorpo.zLunCod = 33
        Me.RitACorpo.zLunLabel = 0
        Me.RitACorpo.zMaiuscolo = True
        Me.RitACorpo.zMaxLength = 32767
        Me.RitACorpo.zNomeCampoDescr = "descrizione"
        Me.RitACorpo.zNomeCampoDescr1 = ""
        Me.RitACorpo.zNomeCampoField = "RitA"
        Me.RitACorpo.zNomeCampoIngresso = "cod"
        Me.RitACorpo.zObbligatorio = False
        Me.RitACorpo.zOrderBy = "cod"
        Me.RitACorpo.zOrdineDescrescente = False
        Me.RitACorpo.zPriorita = 0
        Me.RitACorpo.zRecordSource = "Select * from zRitenute"
        Me.RitACorpo.zRsData = "TaRigheCorpo"
        Me.RitACorpo.zSt = Nothing
        Me.RitACorpo.zTipo = GetType(String)
        Me.RitACorpo.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitACorpo.zToolTipDescrizione = Nothing
        Me.RitACorpo.zTrePt = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "codice"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Media
        '
        'CodIvaCorpo
        '
        Me.CodIvaCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CodIvaCorpo.Location = New System.Drawing.Point(595, 23)
        Me.CodIvaCorpo.Name = "CodIvaCorpo"
        Me.CodIvaCorpo.Size = New System.Drawing.Size(65, 23)
        Me.CodIvaCorpo.TabIndex = 212
        Me.CodIvaCorpo.Value = ""
        Me.CodIvaCorpo.zAllineaDx = False
        Me.CodIvaCorpo.zCaption = "c.iva"
        Me.CodIvaCorpo.zColoreBlu = False
        Me.CodIvaCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CodIvaCorpo.zEsceAncheSeNonEsiste = False
        Me.CodIvaCorpo.zEventoBinocolo = False
        Me.CodIvaCorpo.zINIfile = ""
        Me.CodIvaCorpo.zLunCod = 40
        Me.CodIvaCorpo.zLunLabel = 0
        Me.CodIvaCorpo.zMaiuscolo = True
        Me.CodIvaCorpo.zMaxLength = 32767
        Me.CodIvaCorpo.zNomeCampoDescr = "descrizione"
        Me.CodIvaCorpo.zNomeCampoDescr1 = ""
        Me.CodIvaCorpo.zNomeCampoField = "CodIva"
        Me.CodIvaCorpo.zNomeCampoIngresso = "cod"
        Me.CodIvaCorpo.zObbligatorio = False
        Me.CodIvaCorpo.zOrderBy = "cod"
        Me.CodIvaCorpo.zOrdineDescrescente = False
        Me.CodIvaCorpo.zPriorita = 0
        Me.CodIvaCorpo.zRecordSource = "Select * from zCodiciIva"
        Me.CodIvaCorpo.zRsData = "TaRigheCorpo"
        Me.CodIvaCorpo.zSt = Nothing
        Me.CodIvaCorpo.zTipo = GetType(String)
        Me.CodIvaCorpo.zTitolo = "Ricerca codici iva"
        Me.CodIvaCorpo.zToolTipDescrizione = Nothing
        Me.CodIvaCorpo.zTrePt = False
        '
        'ContoCorpo
        '
        Me.ContoCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ContoCorpo.Location = New System.Drawing.Point(661, 23)
        Me.ContoCorpo.Name = "ContoCorpo"
        Me.ContoCorpo.Size = New System.Drawing.Size(89, 24)
        Me.ContoCorpo.TabIndex = 213
        Me.ContoCorpo.Value = ""
        Me.ContoCorpo.zAllineaDx = False
        Me.ContoCorpo.zCaption = "conto"
        Me.ContoCorpo.zColoreBlu = False
        Me.ContoCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoCorpo.zEsceAncheSeNonEsiste = False
        Me.ContoCorpo.zEventoBinocolo = False
        Me.ContoCorpo.zINIfile = ""
        Me.ContoCorpo.zLunCod = 65
        Me.ContoCorpo.zLunLabel = 0
        Me.ContoCorpo.zMaiuscolo = True
        Me.ContoCorpo.zMaxLength = 32767
        Me.ContoCorpo.zNomeCampoDescr = "Descrizione1"
        Me.ContoCorpo.zNomeCampoDescr1 = ""
        Me.ContoCorpo.zNomeCampoField = "conto"
        Me.ContoCorpo.zNomeCampoIngresso = "cod"
        Me.ContoCorpo.zObbligatorio = False
        Me.ContoCorpo.zOrderBy = "cod"
        Me.ContoCorpo.zOrdineDescrescente = False
        Me.ContoCorpo.zPriorita = 0
        Me.ContoCorpo.zRecordSource = ""
        Me.ContoCorpo.zRsData = "TaRigheCorpo"
        Me.ContoCorpo.zSt = Nothing
        Me.ContoCorpo.zTipo = GetType(String)
        Me.ContoCorpo.zTitolo = "Inrerrogazione conti"
        Me.ContoCorpo.zToolTipDescrizione = Nothing
        Me.ContoCorpo.zTrePt = False
        '
        'Sc1Corpo
        '
        Me.Sc1Corpo.BackColor = System.Drawing.Color.Transparent
        Me.Sc1Corpo.Location = New System.Drawing.Point(437, 23)
        Me.Sc1Corpo.Name = "Sc1Corpo"
        Me.Sc1Corpo.Size = New System.Drawing.Size(33, 23)
        Me.Sc1Corpo.TabIndex = 208
        Me.Sc1Corpo.Value = ""
        Me.Sc1Corpo.zAllineaDx = False
        Me.Sc1Corpo.zCaption = "Sc1Corpo"
        Me.Sc1Corpo.zColoreBlu = False
        Me.Sc1Corpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc1Corpo.zLunLabel = 0
        Me.Sc1Corpo.zMaiuscolo = False
        Me.Sc1Corpo.zMaxDecimali = -1
        Me.Sc1Corpo.zMaxLength = 32767
        Me.Sc1Corpo.zMultiLine = False
        Me.Sc1Corpo.zNomeCampoField = "sc1"
        Me.Sc1Corpo.zNumDecimali = 0
        Me.Sc1Corpo.zPriorita = 0
        Me.Sc1Corpo.zRsData = "TaRigheCorpo"
        Me.Sc1Corpo.zTipo = GetType(String)
        Me.Sc1Corpo.zToolTipDescrizione = Nothing
        '
        'Sc2Corpo
        '
        Me.Sc2Corpo.BackColor = System.Drawing.Color.Transparent
        Me.Sc2Corpo.Location = New System.Drawing.Point(469, 23)
        Me.Sc2Corpo.Name = "Sc2Corpo"
        Me.Sc2Corpo.Size = New System.Drawing.Size(26, 24)
        Me.Sc2Corpo.TabIndex = 209
        Me.Sc2Corpo.Value = ""
        Me.Sc2Corpo.zAllineaDx = False
        Me.Sc2Corpo.zCaption = "Sc2Corpo"
        Me.Sc2Corpo.zColoreBlu = False
        Me.Sc2Corpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc2Corpo.zLunLabel = 0
        Me.Sc2Corpo.zMaiuscolo = False
        Me.Sc2Corpo.zMaxDecimali = -1
        Me.Sc2Corpo.zMaxLength = 32767
        Me.Sc2Corpo.zMultiLine = False
        Me.Sc2Corpo.zNomeCampoField = "sc2"
        Me.Sc2Corpo.zNumDecimali = 0
        Me.Sc2Corpo.zPriorita = 0
        Me.Sc2Corpo.zRsData = "TaRigheCorpo"
        Me.Sc2Corpo.zTipo = GetType(String)
        Me.Sc2Corpo.zToolTipDescrizione = Nothing
        '
        'PrezzoCorpo
        '
        Me.PrezzoCorpo.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoCorpo.Location = New System.Drawing.Point(363, 23)
        Me.PrezzoCorpo.Name = "PrezzoCorpo"
        Me.PrezzoCorpo.Size = New System.Drawing.Size(73, 24)
        Me.PrezzoCorpo.TabIndex = 207
        Me.PrezzoCorpo.Tag = "dddd dddd ererer"
        Me.PrezzoCorpo.Value = ""
        Me.PrezzoCorpo.zAllineaDx = False
        Me.PrezzoCorpo.zCaption = "PrezzoCorpo"
        Me.PrezzoCorpo.zColoreBlu = False
        Me.PrezzoCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.PrezzoCorpo.zLunLabel = 0
        Me.PrezzoCorpo.zMaiuscolo = False
        Me.PrezzoCorpo.zMaxDecimali = -1
        Me.PrezzoCorpo.zMaxLength = 32767
        Me.PrezzoCorpo.zMultiLine = False
        Me.PrezzoCorpo.zNomeCampoField = "Prezzo"
        Me.PrezzoCorpo.zNumDecimali = 0
        Me.PrezzoCorpo.zPriorita = 0
        Me.PrezzoCorpo.zRsData = "TaRigheCorpo"
        Me.PrezzoCorpo.zTipo = GetType(String)
        Me.PrezzoCorpo.zToolTipDescrizione = Nothing
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label10.Location = New System.Drawing.Point(703, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 226
        Me.Label10.Text = "(dddaaa)"
        Me.Label10.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'QuantitaCorpo
        '
        Me.QuantitaCorpo.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaCorpo.Location = New System.Drawing.Point(289, 23)
        Me.QuantitaCorpo.Name = "QuantitaCorpo"
        Me.QuantitaCorpo.Size = New System.Drawing.Size(73, 24)
        Me.QuantitaCorpo.TabIndex = 206
        Me.QuantitaCorpo.Value = ""
        Me.QuantitaCorpo.zAllineaDx = False
        Me.QuantitaCorpo.zCaption = "QuantitaCorpo"
        Me.QuantitaCorpo.zColoreBlu = False
        Me.QuantitaCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.QuantitaCorpo.zLunLabel = 0
        Me.QuantitaCorpo.zMaiuscolo = False
        Me.QuantitaCorpo.zMaxDecimali = 3
        Me.QuantitaCorpo.zMaxLength = 32767
        Me.QuantitaCorpo.zMultiLine = False
        Me.QuantitaCorpo.zNomeCampoField = "Quantita"
        Me.QuantitaCorpo.zNumDecimali = 0
        Me.QuantitaCorpo.zPriorita = 0
        Me.QuantitaCorpo.zRsData = "TaRigheCorpo"
        Me.QuantitaCorpo.zTipo = GetType(Decimal)
        Me.QuantitaCorpo.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(661, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "controp."
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'ImportoCorpo
        '
        Me.ImportoCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ImportoCorpo.Enabled = False
        Me.ImportoCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoCorpo.Location = New System.Drawing.Point(521, 23)
        Me.ImportoCorpo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoCorpo.Name = "ImportoCorpo"
        Me.ImportoCorpo.Size = New System.Drawing.Size(73, 24)
        Me.ImportoCorpo.TabIndex = 211
        Me.ImportoCorpo.Value = ""
        Me.ImportoCorpo.zAllineaDx = False
        Me.ImportoCorpo.zCaption = "ImportoCorpo"
        Me.ImportoCorpo.zColoreBlu = False
        Me.ImportoCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoCorpo.zLunLabel = 0
        Me.ImportoCorpo.zMaiuscolo = False
        Me.ImportoCorpo.zMaxDecimali = -1
        Me.ImportoCorpo.zMaxLength = 32767
        Me.ImportoCorpo.zMultiLine = False
        Me.ImportoCorpo.zNomeCampoField = "Importo"
        Me.ImportoCorpo.zNumDecimali = 2
        Me.ImportoCorpo.zPriorita = 0
        Me.ImportoCorpo.zRsData = "TaRigheCorpo"
        Me.ImportoCorpo.zTipo = GetType(Decimal)
        Me.ImportoCorpo.zToolTipDescrizione = Nothing
        '
        'CodiceRigaCorpo
        '
        Me.CodiceRigaCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CodiceRigaCorpo.Location = New System.Drawing.Point(7, 23)
        Me.CodiceRigaCorpo.Name = "CodiceRigaCorpo"
        Me.CodiceRigaCorpo.Size = New System.Drawing.Size(141, 23)
        Me.CodiceRigaCorpo.TabIndex = 202
        Me.CodiceRigaCorpo.Value = ""
        Me.CodiceRigaCorpo.zAllineaDx = False
        Me.CodiceRigaCorpo.zCaption = "Codice prodotto"
        Me.CodiceRigaCorpo.zColoreBlu = False
        Me.CodiceRigaCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CodiceRigaCorpo.zEsceAncheSeNonEsiste = False
        Me.CodiceRigaCorpo.zEventoBinocolo = False
        Me.CodiceRigaCorpo.zINIfile = ""
        Me.CodiceRigaCorpo.zLunCod = 100
        Me.CodiceRigaCorpo.zLunLabel = 0
        Me.CodiceRigaCorpo.zMaiuscolo = True
        Me.CodiceRigaCorpo.zMaxLength = 32767
        Me.CodiceRigaCorpo.zNomeCampoDescr = "descrizione"
        Me.CodiceRigaCorpo.zNomeCampoDescr1 = ""
        Me.CodiceRigaCorpo.zNomeCampoField = "CodiceRiga"
        Me.CodiceRigaCorpo.zNomeCampoIngresso = "Cod"
        Me.CodiceRigaCorpo.zObbligatorio = False
        Me.CodiceRigaCorpo.zOrderBy = "Cod"
        Me.CodiceRigaCorpo.zOrdineDescrescente = False
        Me.CodiceRigaCorpo.zPriorita = 0
        Me.CodiceRigaCorpo.zRecordSource = "Select * from zCodiciRiga"
        Me.CodiceRigaCorpo.zRsData = "TaRigheCorpo"
        Me.CodiceRigaCorpo.zSt = Nothing
        Me.CodiceRigaCorpo.zTipo = Nothing
        Me.CodiceRigaCorpo.zTitolo = "Ricerca prodotti e servizi per fatturazione"
        Me.CodiceRigaCorpo.zToolTipDescrizione = Nothing
        Me.CodiceRigaCorpo.zTrePt = True
        '
        'TbDescrCodIva
        '
        Me.TbDescrCodIva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TbDescrCodIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TbDescrCodIva.ForeColor = System.Drawing.Color.Black
        Me.TbDescrCodIva.Location = New System.Drawing.Point(486, 47)
        Me.TbDescrCodIva.Multiline = True
        Me.TbDescrCodIva.Name = "TbDescrCodIva"
        Me.TbDescrCodIva.ReadOnly = True
        Me.TbDescrCodIva.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbDescrCodIva.Size = New System.Drawing.Size(154, 32)
        Me.TbDescrCodIva.TabIndex = 726
        Me.TbDescrCodIva.TabStop = False
        Me.TbDescrCodIva.Text = "TbDescrCodIva"
        Me.TbDescrCodIva.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckRitCorpo
        '
        Me.CheckRitCorpo.AutoSize = True
        Me.CheckRitCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CheckRitCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRitCorpo.Location = New System.Drawing.Point(646, 61)
        Me.CheckRitCorpo.Name = "CheckRitCorpo"
        Me.CheckRitCorpo.Size = New System.Drawing.Size(70, 20)
        Me.CheckRitCorpo.TabIndex = 213
        Me.CheckRitCorpo.TabStop = False
        Me.CheckRitCorpo.Text = "ritenuta"
        Me.CheckRitCorpo.UseVisualStyleBackColor = False
        '
        'Sc3Corpo
        '
        Me.Sc3Corpo.BackColor = System.Drawing.Color.Transparent
        Me.Sc3Corpo.Location = New System.Drawing.Point(494, 25)
        Me.Sc3Corpo.Name = "Sc3Corpo"
        Me.Sc3Corpo.Size = New System.Drawing.Size(26, 20)
        Me.Sc3Corpo.TabIndex = 210
        Me.Sc3Corpo.Value = ""
        Me.Sc3Corpo.zAllineaDx = False
        Me.Sc3Corpo.zCaption = "Sc3Corpo"
        Me.Sc3Corpo.zColoreBlu = False
        Me.Sc3Corpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc3Corpo.zLunLabel = 0
        Me.Sc3Corpo.zMaiuscolo = False
        Me.Sc3Corpo.zMaxDecimali = -1
        Me.Sc3Corpo.zMaxLength = 32767
        Me.Sc3Corpo.zMultiLine = False
        Me.Sc3Corpo.zNomeCampoField = "sc3"
        Me.Sc3Corpo.zNumDecimali = 0
        Me.Sc3Corpo.zPriorita = 0
        Me.Sc3Corpo.zRsData = "TaRigheCorpo"
        Me.Sc3Corpo.zTipo = GetType(String)
        Me.Sc3Corpo.zToolTipDescrizione = Nothing
        '
        'ProvvCorpo
        '
        Me.ProvvCorpo.BackColor = System.Drawing.Color.Transparent
        Me.ProvvCorpo.Location = New System.Drawing.Point(838, 23)
        Me.ProvvCorpo.Name = "ProvvCorpo"
        Me.ProvvCorpo.Size = New System.Drawing.Size(33, 24)
        Me.ProvvCorpo.TabIndex = 215
        Me.ProvvCorpo.Value = ""
        Me.ProvvCorpo.zAllineaDx = False
        Me.ProvvCorpo.zCaption = "Provv"
        Me.ProvvCorpo.zColoreBlu = False
        Me.ProvvCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ProvvCorpo.zLunLabel = 0
        Me.ProvvCorpo.zMaiuscolo = False
        Me.ProvvCorpo.zMaxDecimali = -1
        Me.ProvvCorpo.zMaxLength = 32767
        Me.ProvvCorpo.zMultiLine = False
        Me.ProvvCorpo.zNomeCampoField = "Provv"
        Me.ProvvCorpo.zNumDecimali = 0
        Me.ProvvCorpo.zPriorita = 0
        Me.ProvvCorpo.zRsData = "TaRigheCorpo"
        Me.ProvvCorpo.zTipo = GetType(Decimal)
        Me.ProvvCorpo.zToolTipDescrizione = Nothing
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label25.Location = New System.Drawing.Point(753, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 529
        Me.Label25.Text = "CdC"
        Me.Label25.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label6.Location = New System.Drawing.Point(826, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 229
        Me.Label6.Text = "*%provv."
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'UMCorpo
        '
        Me.UMCorpo.BackColor = System.Drawing.Color.Transparent
        Me.UMCorpo.Location = New System.Drawing.Point(241, 23)
        Me.UMCorpo.Name = "UMCorpo"
        Me.UMCorpo.Size = New System.Drawing.Size(46, 23)
        Me.UMCorpo.TabIndex = 205
        Me.UMCorpo.Value = ""
        Me.UMCorpo.zAllineaDx = False
        Me.UMCorpo.zCaption = "UMCorpo"
        Me.UMCorpo.zColoreBlu = False
        Me.UMCorpo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.UMCorpo.zLunLabel = 0
        Me.UMCorpo.zMaiuscolo = False
        Me.UMCorpo.zMaxDecimali = -1
        Me.UMCorpo.zMaxLength = 32767
        Me.UMCorpo.zMultiLine = False
        Me.UMCorpo.zNomeCampoField = "UM"
        Me.UMCorpo.zNumDecimali = 0
        Me.UMCorpo.zPriorita = 0
        Me.UMCorpo.zRsData = "TaRigheCorpo"
        Me.UMCorpo.zTipo = GetType(String)
        Me.UMCorpo.zToolTipDescrizione = Nothing
        '
        'CdCCorpo
        '
        Me.CdCCorpo.BackColor = System.Drawing.Color.Transparent
        Me.CdCCorpo.Location = New System.Drawing.Point(752, 24)
        Me.CdCCorpo.Name = "CdCCorpo"
        Me.CdCCorpo.Size = New System.Drawing.Size(85, 23)
        Me.CdCCorpo.TabIndex = 214
        Me.CdCCorpo.Value = ""
        Me.CdCCorpo.zAllineaDx = False
        Me.CdCCorpo.zCaption = "CdCCorpo"
        Me.CdCCorpo.zColoreBlu = False
        Me.CdCCorpo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CdCCorpo.zEsceAncheSeNonEsiste = False
        Me.CdCCorpo.zEventoBinocolo = False
        Me.CdCCorpo.zINIfile = ""
        Me.CdCCorpo.zLunCod = 60
        Me.CdCCorpo.zLunLabel = 0
        Me.CdCCorpo.zMaiuscolo = True
        Me.CdCCorpo.zMaxLength = 32767
        Me.CdCCorpo.zNomeCampoDescr = "descrizione"
        Me.CdCCorpo.zNomeCampoDescr1 = ""
        Me.CdCCorpo.zNomeCampoField = "CdC"
        Me.CdCCorpo.zNomeCampoIngresso = "cod"
        Me.CdCCorpo.zObbligatorio = False
        Me.CdCCorpo.zOrderBy = "cod"
        Me.CdCCorpo.zOrdineDescrescente = False
        Me.CdCCorpo.zPriorita = 0
        Me.CdCCorpo.zRecordSource = "Select * from zCdC"
        Me.CdCCorpo.zRsData = "TaRigheCorpo"
        Me.CdCCorpo.zSt = Nothing
        Me.CdCCorpo.zTipo = GetType(String)
        Me.CdCCorpo.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
        Me.CdCCorpo.zToolTipDescrizione = Nothing
        Me.CdCCorpo.zTrePt = False
        '
        'LabelDescrContoCorpo
        '
        Me.LabelDescrContoCorpo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabelDescrContoCorpo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.LabelDescrContoCorpo.Location = New System.Drawing.Point(661, 45)
        Me.LabelDescrContoCorpo.Name = "LabelDescrContoCorpo"
        Me.LabelDescrContoCorpo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LabelDescrContoCorpo.Size = New System.Drawing.Size(157, 13)
    End Sub

End Class
