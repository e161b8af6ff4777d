Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioniIva))
        Me.ImportoR3.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR3.Location = New System.Drawing.Point(417, 31)
        Me.ImportoR3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR3.Name = "ImportoR3"
        Me.ImportoR3.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR3.TabIndex = 315
        Me.ImportoR3.Value = ""
        Me.ImportoR3.zAllineaDx = False
        Me.ImportoR3.zCaption = "importo 3"
        Me.ImportoR3.zColoreBlu = False
        Me.ImportoR3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ImportoR3.zLunLabel = 0
        Me.ImportoR3.zMaiuscolo = False
        Me.ImportoR3.zMaxDecimali = -1
        Me.ImportoR3.zMaxLength = 32767
        Me.ImportoR3.zMultiLine = False
        Me.ImportoR3.zNomeCampoField = Nothing
        Me.ImportoR3.zNumDecimali = 2
        Me.ImportoR3.zPriorita = 0
        Me.ImportoR3.zRsData = ""
        Me.ImportoR3.zTipo = GetType(Decimal)
        Me.ImportoR3.zToolTipDescrizione = Nothing
        '
        'cfpR2
        '
        Me.cfpR2.BackColor = System.Drawing.Color.Transparent
        Me.cfpR2.Location = New System.Drawing.Point(1, 5)
        Me.cfpR2.Name = "cfpR2"
        Me.cfpR2.Size = New System.Drawing.Size(28, 23)
        Me.cfpR2.TabIndex = 310
        Me.cfpR2.Value = ""
        Me.cfpR2.zAllineaDx = False
        Me.cfpR2.zCaption = "RtCombo"
        Me.cfpR2.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.cfpR2.zLunLabel = 4
        Me.cfpR2.zNomeCampoField = "cfp"
        Me.cfpR2.zPriorita = 1
        Me.cfpR2.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR2.zRsData = ""
        Me.cfpR2.zT1Invisible = True
        '
        'ContoR3
        '
        Me.ContoR3.BackColor = System.Drawing.Color.Transparent
        Me.ContoR3.Location = New System.Drawing.Point(29, 30)
        Me.ContoR3.Name = "ContoR3"
        Me.ContoR3.Size = New System.Drawing.Size(390, 23)
        Me.ContoR3.TabIndex = 314
        Me.ContoR3.Value = ""
        Me.ContoR3.zAllineaDx = False
        Me.ContoR3.zCaption = "Contropartita 3"
        Me.ContoR3.zColoreBlu = False
        Me.ContoR3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoR3.zEsceAncheSeNonEsiste = False
        Me.ContoR3.zEventoBinocolo = False
        Me.ContoR3.zINIfile = ""
        Me.ContoR3.zLunCod = 80
        Me.ContoR3.zLunLabel = 0
        Me.ContoR3.zMaiuscolo = True
        Me.ContoR3.zMaxLength = 32767
        Me.ContoR3.zNomeCampoDescr = "Descrizione1"
        Me.ContoR3.zNomeCampoDescr1 = ""
        Me.ContoR3.zNomeCampoField = "conto"
        Me.ContoR3.zNomeCampoIngresso = "cod"
        Me.ContoR3.zObbligatorio = False
        Me.ContoR3.zOrderBy = "cod"
        Me.ContoR3.zOrdineDescrescente = False
        Me.ContoR3.zPriorita = 0
        Me.ContoR3.zRecordSource = ""
        Me.ContoR3.zRsData = ""
        Me.ContoR3.zSt = Nothing
        Me.ContoR3.zTipo = GetType(String)
        Me.ContoR3.zTitolo = "Inrerrogazione conti"
        Me.ContoR3.zToolTipDescrizione = Nothing
        Me.ContoR3.zTrePt = True
        '
        'cfpR3
        '
        Me.cfpR3.BackColor = System.Drawing.Color.Transparent
        Me.cfpR3.Location = New System.Drawing.Point(1, 30)
        Me.cfpR3.Name = "cfpR3"
        Me.cfpR3.Size = New System.Drawing.Size(28, 23)
        Me.cfpR3.TabIndex = 313
        Me.cfpR3.Value = ""
        Me.cfpR3.zAllineaDx = False
        Me.cfpR3.zCaption = "RtCombo"
        Me.cfpR3.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.cfpR3.zLunLabel = 4
        Me.cfpR3.zNomeCampoField = "cfp"
        Me.cfpR3.zPriorita = 1
        Me.cfpR3.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR3.zRsData = ""
        Me.cfpR3.zT1Invisible = True
        '
        'pAiCheckConto
        '
        Me.pAiCheckConto.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.pAiCheckConto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pAiCheckConto.FlatAppearance.BorderSize = 0
        Me.pAiCheckConto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pAiCheckConto.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.pAiCheckConto.ForeColor = System.Drawing.Color.White
        Me.pAiCheckConto.Location = New System.Drawing.Point(379, 17)
        Me.pAiCheckConto.Name = "pAiCheckConto"
        Me.pAiCheckConto.Size = New System.Drawing.Size(36, 26)
        Me.pAiCheckConto.TabIndex = 722
        Me.pAiCheckConto.Text = "AI"
        Me.pAiCheckConto.UseVisualStyleBackColor = False
        Me.pAiCheckConto.Visible = False
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label110.Location = New System.Drawing.Point(110, 1)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(66, 17)
        Me.Label110.TabIndex = 48
        Me.Label110.Text = "(dddaaa)"
        Me.Label110.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'cfpR1
        '
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(1, 19)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(28, 23)
        Me.cfpR1.TabIndex = 307
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.cfpR1.zLunLabel = 4
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = ""
        Me.cfpR1.zT1Invisible = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label11.Location = New System.Drawing.Point(415, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "importo"
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'ContoR1
        '
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(29, 19)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(384, 23)
        Me.ContoR1.TabIndex = 308
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "Contropartita 1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoR1.zEsceAncheSeNonEsiste = False
        Me.ContoR1.zEventoBinocolo = False
        Me.ContoR1.zINIfile = ""
        Me.ContoR1.zLunCod = 80
        Me.ContoR1.zLunLabel = 0
        Me.ContoR1.zMaiuscolo = True
        Me.ContoR1.zMaxLength = 32767
        Me.ContoR1.zNomeCampoDescr = "Descrizione1"
        Me.ContoR1.zNomeCampoDescr1 = ""
        Me.ContoR1.zNomeCampoField = "conto"
        Me.ContoR1.zNomeCampoIngresso = "cod"
        Me.ContoR1.zObbligatorio = False
        Me.ContoR1.zOrderBy = "cod"
        Me.ContoR1.zOrdineDescrescente = False
        Me.ContoR1.zPriorita = 0
        Me.ContoR1.zRecordSource = ""
        Me.ContoR1.zRsData = ""
        Me.ContoR1.zSt = Nothing
        Me.ContoR1.zTipo = GetType(String)
        Me.ContoR1.zTitolo = "Inrerrogazione conti"
        Me.ContoR1.zToolTipDescrizione = Nothing
        Me.ContoR1.zTrePt = True
        '
        'PanelRit
        '
        Me.PanelRit.AutoScroll = True
        Me.PanelRit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRit.Controls.Add(Me.ContoRitR1A)
        Me.PanelRit.Controls.Add(Me.ContoRitR1B)
        Me.PanelRit.Controls.Add(Me.ImpRitR1B)
        Me.PanelRit.Controls.Add(Me.RitR1B)
        Me.PanelRit.Controls.Add(Me.ImpRitR1A)
        Me.PanelRit.Controls.Add(Me.LabImportoRit)
        Me.PanelRit.Controls.Add(Me.RitR1A)
        Me.PanelRit.Location = New System.Drawing.Point(519, 21)
        Me.PanelRit.Name = "PanelRit"
        Me.PanelRit.Size = New System.Drawing.Size(333, 97)
        Me.PanelRit.TabIndex = 317
        '
        'ContoRitR1A
        '
        Me.ContoRitR1A.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitR1A.Location = New System.Drawing.Point(208, 25)
        Me.ContoRitR1A.Name = "ContoRitR1A"
        Me.ContoRitR1A.Size = New System.Drawing.Size(230, 20)
        Me.ContoRitR1A.TabIndex = 319
        Me.ContoRitR1A.Value = ""
        Me.ContoRitR1A.zAllineaDx = False
        Me.ContoRitR1A.zCaption = "ContoRitR1A"
        Me.ContoRitR1A.zColoreBlu = False
        Me.ContoRitR1A.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoRitR1A.zEsceAncheSeNonEsiste = False
        Me.ContoRitR1A.zEventoBinocolo = True
        Me.ContoRitR1A.zINIfile = ""
        Me.ContoRitR1A.zLunCod = 60
        Me.ContoRitR1A.zLunLabel = 0
        Me.ContoRitR1A.zMaiuscolo = True
        Me.ContoRitR1A.zMaxLength = 32767
        Me.ContoRitR1A.zNomeCampoDescr = "descrizione1"
        Me.ContoRitR1A.zNomeCampoDescr1 = ""
        Me.ContoRitR1A.zNomeCampoField = ""
        Me.ContoRitR1A.zNomeCampoIngresso = "cod"
        Me.ContoRitR1A.zObbligatorio = False
        Me.ContoRitR1A.zOrderBy = "cod"
        Me.ContoRitR1A.zOrdineDescrescente = False
        Me.ContoRitR1A.zPriorita = 0
        Me.ContoRitR1A.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitR1A.zRsData = ""
        Me.ContoRitR1A.zSt = Nothing
        Me.ContoRitR1A.zTipo = GetType(String)
        Me.ContoRitR1A.zTitolo = "Inrerrogazione conti"
        Me.ContoRitR1A.zToolTipDescrizione = Nothing
        Me.ContoRitR1A.zTrePt = False
        '
        'ContoRitR1B
        '
        Me.ContoRitR1B.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitR1B.Location = New System.Drawing.Point(208, 50)
        Me.ContoRitR1B.Name = "ContoRitR1B"
        Me.ContoRitR1B.Size = New System.Drawing.Size(227, 20)
        Me.ContoRitR1B.TabIndex = 322
        Me.ContoRitR1B.Value = ""
        Me.ContoRitR1B.zAllineaDx = False
        Me.ContoRitR1B.zCaption = "ContoRitR1B"
        Me.ContoRitR1B.zColoreBlu = False
        Me.ContoRitR1B.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoRitR1B.zEsceAncheSeNonEsiste = False
        Me.ContoRitR1B.zEventoBinocolo = True
        Me.ContoRitR1B.zINIfile = ""
        Me.ContoRitR1B.zLunCod = 60
        Me.ContoRitR1B.zLunLabel = 0
        Me.ContoRitR1B.zMaiuscolo = True
        Me.ContoRitR1B.zMaxLength = 32767
        Me.ContoRitR1B.zNomeCampoDescr = "descrizione1"
        Me.ContoRitR1B.zNomeCampoDescr1 = ""
        Me.ContoRitR1B.zNomeCampoField = ""
        Me.ContoRitR1B.zNomeCampoIngresso = "cod"
        Me.ContoRitR1B.zObbligatorio = False
        Me.ContoRitR1B.zOrderBy = "cod"
        Me.ContoRitR1B.zOrdineDescrescente = False
        Me.ContoRitR1B.zPriorita = 0
        Me.ContoRitR1B.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitR1B.zRsData = ""
        Me.ContoRitR1B.zSt = Nothing
        Me.ContoRitR1B.zTipo = GetType(String)
        Me.ContoRitR1B.zTitolo = "Inrerrogazione tipi ritenute"
        Me.ContoRitR1B.zToolTipDescrizione = Nothing
        Me.ContoRitR1B.zTrePt = False
        '
        'ImpRitR1B
        '
        Me.ImpRitR1B.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR1B.Location = New System.Drawing.Point(145, 48)
        Me.ImpRitR1B.Name = "ImpRitR1B"
        Me.ImpRitR1B.Size = New System.Drawing.Size(61, 24)
        Me.ImpRitR1B.TabIndex = 321
        Me.ImpRitR1B.Value = ""
        Me.ImpRitR1B.zAllineaDx = False
        Me.ImpRitR1B.zCaption = "ImpRitR1B"
        Me.ImpRitR1B.zColoreBlu = False
        Me.ImpRitR1B.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImpRitR1B.zLunLabel = 0
        Me.ImpRitR1B.zMaiuscolo = False
        Me.ImpRitR1B.zMaxDecimali = -1
        Me.ImpRitR1B.zMaxLength = 32767
        Me.ImpRitR1B.zMultiLine = False
        Me.ImpRitR1B.zNomeCampoField = Nothing
        Me.ImpRitR1B.zNumDecimali = 2
        Me.ImpRitR1B.zPriorita = 0
        Me.ImpRitR1B.zRsData = ""
        Me.ImpRitR1B.zTipo = GetType(Decimal)
        Me.ImpRitR1B.zToolTipDescrizione = Nothing
        '
        'RitR1B
        '
        Me.RitR1B.BackColor = System.Drawing.Color.Transparent
        Me.RitR1B.Location = New System.Drawing.Point(3, 48)
        Me.RitR1B.Name = "RitR1B"
        Me.RitR1B.Size = New System.Drawing.Size(143, 24)
        Me.RitR1B.TabIndex = 320
        Me.RitR1B.Value = ""
        Me.RitR1B.zAllineaDx = False
        Me.RitR1B.zCaption = "RitR1B"
        Me.RitR1B.zColoreBlu = False
        Me.RitR1B.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RitR1B.zEsceAncheSeNonEsiste = False
        Me.RitR1B.zEventoBinocolo = False
        Me.RitR1B.zINIfile = ""
        Me.RitR1B.zLunCod = 33
        Me.RitR1B.zLunLabel = 0
        Me.RitR1B.zMaiuscolo = True
        Me.RitR1B.zMaxLength = 32767
        Me.RitR1B.zNomeCampoDescr = "descrizione"
        Me.RitR1B.zNomeCampoDescr1 = ""
        Me.RitR1B.zNomeCampoField = ""
        Me.RitR1B.zNomeCampoIngresso = "cod"
        Me.RitR1B.zObbligatorio = False
        Me.RitR1B.zOrderBy = "cod"
        Me.RitR1B.zOrdineDescrescente = False
        Me.RitR1B.zPriorita = 0
        Me.RitR1B.zRecordSource = "Select * from zRitenute"
        Me.RitR1B.zRsData = ""
        Me.RitR1B.zSt = Nothing
        Me.RitR1B.zTipo = GetType(String)
        Me.RitR1B.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR1B.zToolTipDescrizione = Nothing
        Me.RitR1B.zTrePt = False
        '
        'ImpRitR1A
        '
        Me.ImpRitR1A.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR1A.Location = New System.Drawing.Point(145, 23)
        Me.ImpRitR1A.Name = "ImpRitR1A"
        Me.ImpRitR1A.Size = New System.Drawing.Size(61, 23)
        Me.ImpRitR1A.TabIndex = 318
        Me.ImpRitR1A.Value = ""
        Me.ImpRitR1A.zAllineaDx = False
        Me.ImpRitR1A.zCaption = "ImpRitR1A"
        Me.ImpRitR1A.zColoreBlu = False
        Me.ImpRitR1A.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImpRitR1A.zLunLabel = 0
        Me.ImpRitR1A.zMaiuscolo = False
        Me.ImpRitR1A.zMaxDecimali = -1
        Me.ImpRitR1A.zMaxLength = 32767
        Me.ImpRitR1A.zMultiLine = False
        Me.ImpRitR1A.zNomeCampoField = Nothing
        Me.ImpRitR1A.zNumDecimali = 2
        Me.ImpRitR1A.zPriorita = 0
        Me.ImpRitR1A.zRsData = ""
        Me.ImpRitR1A.zTipo = GetType(Decimal)
        Me.ImpRitR1A.zToolTipDescrizione = Nothing
        '
        'LabImportoRit
        '
        Me.LabImportoRit.AutoSize = True
        Me.LabImportoRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabImportoRit.Location = New System.Drawing.Point(4, 7)
        Me.LabImportoRit.Name = "LabImportoRit"
        Me.LabImportoRit.Size = New System.Drawing.Size(241, 13)
        Me.LabImportoRit.TabIndex = 51
        Me.LabImportoRit.Text = "cod.rit.                                     importo          conto"
        Me.LabImportoRit.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'RitR1A
        '
        Me.RitR1A.BackColor = System.Drawing.Color.Transparent
        Me.RitR1A.Location = New System.Drawing.Point(3, 23)
        Me.RitR1A.Name = "RitR1A"
        Me.RitR1A.Size = New System.Drawing.Size(143, 23)
        Me.RitR1A.TabIndex = 317
        Me.RitR1A.Value = ""
        Me.RitR1A.zAllineaDx = False
        Me.RitR1A.zCaption = "RitR1A"
        Me.RitR1A.zColoreBlu = False
        Me.RitR1A.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.RitR1A.zEsceAncheSeNonEsiste = False
        Me.RitR1A.zEventoBinocolo = False
        Me.RitR1A.zINIfile = ""
        Me.RitR1A.zLunCod = 33
        Me.RitR1A.zLunLabel = 0
        Me.RitR1A.zMaiuscolo = True
        Me.RitR1A.zMaxLength = 32767
        Me.RitR1A.zNomeCampoDescr = "descrizione"
        Me.RitR1A.zNomeCampoDescr1 = ""
        Me.RitR1A.zNomeCampoField = ""
        Me.RitR1A.zNomeCampoIngresso = "cod"
        Me.RitR1A.zObbligatorio = False
        Me.RitR1A.zOrderBy = "cod"
        Me.RitR1A.zOrdineDescrescente = False
        Me.RitR1A.zPriorita = 0
        Me.RitR1A.zRecordSource = "Select * from zRitenute"
        Me.RitR1A.zRsData = ""
        Me.RitR1A.zSt = Nothing
        Me.RitR1A.zTipo = GetType(String)
        Me.RitR1A.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR1A.zToolTipDescrizione = Nothing
        Me.RitR1A.zTrePt = False
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(692, 217)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(91, 28)
        Me.pEliminaRiga.TabIndex = 326
        Me.pEliminaRiga.Text = "Elimina riga"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.pEliminaRiga.zTred = False
        '
        'PConfermaRiga
        '
        Me.PConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiga.Location = New System.Drawing.Point(549, 217)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(126, 28)
        Me.PConfermaRiga.TabIndex = 325
        Me.PConfermaRiga.Text = "Conferma riga"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        Me.PConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConfermaRiga.zTred = False
        '
        'DescrizioneMov
        '
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(14, 215)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(274, 35)
        Me.DescrizioneMov.TabIndex = 323
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DescrizioneMov.zLunLabel = 60
        Me.DescrizioneMov.zMaiuscolo = False
        Me.DescrizioneMov.zMaxDecimali = -1
        Me.DescrizioneMov.zMaxLength = 32767
        Me.DescrizioneMov.zMultiLine = True
        Me.DescrizioneMov.zNomeCampoField = "Descrizione"
        Me.DescrizioneMov.zNumDecimali = 0
        Me.DescrizioneMov.zPriorita = 0
        Me.DescrizioneMov.zRsData = "TaRigheIva"
        Me.DescrizioneMov.zTipo = GetType(String)
        Me.DescrizioneMov.zToolTipDescrizione = Nothing
        '
        'TotFat
        '
        Me.TotFat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotFat.Location = New System.Drawing.Point(427, 215)
        Me.TotFat.Name = "TotFat"
        Me.TotFat.Size = New System.Drawing.Size(150, 20)
        Me.TotFat.TabIndex = 44
        Me.TotFat.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotFat.zCaption = "tot.lordo"
        Me.TotFat.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotFat.ZLarghezza = 0
        Me.TotFat.zMaschera = "#,###,##0.00"
        Me.TotFat.zNoBordo = False
        '
        'CfpA
        '
        Me.CfpA.BackColor = System.Drawing.Color.Transparent
        Me.CfpA.Location = New System.Drawing.Point(296, 138)
        Me.CfpA.Name = "CfpA"
        Me.CfpA.Size = New System.Drawing.Size(88, 20)
        Me.CfpA.TabIndex = 49
        Me.CfpA.Value = ""
        Me.CfpA.Visible = False
        Me.CfpA.zAllineaDx = False
        Me.CfpA.zCaption = "CfpA"
        Me.CfpA.zColoreBlu = False
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CfpA.zLunLabel = 60
        Me.CfpA.zMaiuscolo = False
        Me.CfpA.zMaxDecimali = -1
        Me.CfpA.zMaxLength = 32767
        Me.CfpA.zMultiLine = False
        Me.CfpA.zNomeCampoField = Nothing
        Me.CfpA.zNumDecimali = 2
        Me.CfpA.zPriorita = 0
        Me.CfpA.zRsData = "tainte"
        Me.CfpA.zTipo = GetType(String)
        Me.CfpA.zToolTipDescrizione = Nothing
        '
        'TotIvaInd
        '
        Me.TotIvaInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIvaInd.Location = New System.Drawing.Point(280, 215)
        Me.TotIvaInd.Name = "TotIvaInd"
        Me.TotIvaInd.Size = New System.Drawing.Size(144, 20)
        Me.TotIvaInd.TabIndex = 43
        Me.TotIvaInd.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIvaInd.zCaption = "iva n.d."
        Me.TotIvaInd.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotIvaInd.ZLarghezza = 0
        Me.TotIvaInd.zMaschera = "#,###,##0.00"
        Me.TotIvaInd.zNoBordo = False
        '
        'CfpD
        '
        Me.CfpD.BackColor = System.Drawing.Color.Transparent
        Me.CfpD.Location = New System.Drawing.Point(41, 138)
        Me.CfpD.Name = "CfpD"
        Me.CfpD.Size = New System.Drawing.Size(80, 20)
        Me.CfpD.TabIndex = 47
        Me.CfpD.Value = ""
        Me.CfpD.Visible = False
        Me.CfpD.zAllineaDx = False
        Me.CfpD.zCaption = "CfpD"
        Me.CfpD.zColoreBlu = False
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CfpD.zLunLabel = 60
        Me.CfpD.zMaiuscolo = False
        Me.CfpD.zMaxDecimali = -1
        Me.CfpD.zMaxLength = 32767
        Me.CfpD.zMultiLine = False
        Me.CfpD.zNomeCampoField = Nothing
        Me.CfpD.zNumDecimali = 2
        Me.CfpD.zPriorita = 0
        Me.CfpD.zRsData = "tainte"
        Me.CfpD.zTipo = GetType(String)
        Me.CfpD.zToolTipDescrizione = Nothing
        '
        'TotIva
        '
        Me.TotIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIva.Location = New System.Drawing.Point(161, 215)
        Me.TotIva.Name = "TotIva"
        Me.TotIva.Size = New System.Drawing.Size(116, 20)
        Me.TotIva.TabIndex = 42
        Me.TotIva.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIva.zCaption = "iva"
        Me.TotIva.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotIva.ZLarghezza = 0
        Me.TotIva.zMaschera = "#,###,##0.00"
        Me.TotIva.zNoBordo = False
        '
        'ContoD
        '
        Me.ContoD.BackColor = System.Drawing.Color.Transparent
        Me.ContoD.Location = New System.Drawing.Point(127, 138)
        Me.ContoD.Name = "ContoD"
        Me.ContoD.Size = New System.Drawing.Size(150, 20)
        Me.ContoD.TabIndex = 46
        Me.ContoD.Value = ""
        Me.ContoD.Visible = False
        Me.ContoD.zAllineaDx = False
        Me.ContoD.zCaption = "ContoD"
        Me.ContoD.zColoreBlu = False
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoD.zLunLabel = 60
        Me.ContoD.zMaiuscolo = False
        Me.ContoD.zMaxDecimali = -1
        Me.ContoD.zMaxLength = 32767
        Me.ContoD.zMultiLine = False
        Me.ContoD.zNomeCampoField = Nothing
        Me.ContoD.zNumDecimali = 2
        Me.ContoD.zPriorita = 0
        Me.ContoD.zRsData = "tainte"
        Me.ContoD.zTipo = GetType(String)
        Me.ContoD.zToolTipDescrizione = Nothing
        '
        'TotImponibile
        '
        Me.TotImponibile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImponibile.Location = New System.Drawing.Point(8, 215)
        Me.TotImponibile.Name = "TotImponibile"
        Me.TotImponibile.Size = New System.Drawing.Size(151, 20)
        Me.TotImponibile.TabIndex = 41
        Me.TotImponibile.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImponibile.zCaption = "imponib."
        Me.TotImponibile.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotImponibile.ZLarghezza = 0
        Me.TotImponibile.zMaschera = "#,###,##0.00"
        Me.TotImponibile.zNoBordo = False
        '
        'ContoA
        '
        Me.ContoA.BackColor = System.Drawing.Color.Transparent
        Me.ContoA.Location = New System.Drawing.Point(390, 138)
        Me.ContoA.Name = "ContoA"
        Me.ContoA.Size = New System.Drawing.Size(150, 20)
        Me.ContoA.TabIndex = 45
        Me.ContoA.Value = ""
        Me.ContoA.Visible = False
        Me.ContoA.zAllineaDx = False
        Me.ContoA.zCaption = "ContoA"
        Me.ContoA.zColoreBlu = False
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoA.zLunLabel = 60
        Me.ContoA.zMaiuscolo = False
        Me.ContoA.zMaxDecimali = -1
        Me.ContoA.zMaxLength = 32767
        Me.ContoA.zMultiLine = False
        Me.ContoA.zNomeCampoField = Nothing
        Me.ContoA.zNumDecimali = 2
        Me.ContoA.zPriorita = 0
        Me.ContoA.zRsData = "tainte"
        Me.ContoA.zTipo = GetType(String)
        Me.ContoA.zToolTipDescrizione = Nothing
        '
        'PNuovaRiga
        '
        Me.PNuovaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRiga.Location = New System.Drawing.Point(16, 440)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 200
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.Nuova_riga
        Me.PNuovaRiga.zTred = False
        '
        'GrigliaRigheIva
        '
        Me.GrigliaRigheIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheIva.Location = New System.Drawing.Point(16, 68)
        Me.GrigliaRigheIva.Name = "GrigliaRigheIva"
        Me.GrigliaRigheIva.Size = New System.Drawing.Size(874, 140)
        Me.GrigliaRigheIva.TabIndex = 201
        Me.GrigliaRigheIva.zAbilitaCerca = True
        Me.GrigliaRigheIva.zAbilitaFiltra = False
        Me.GrigliaRigheIva.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheIva.zAlternateColor = False
        Me.GrigliaRigheIva.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheIva.zCaption = "registrazione iva"
        Me.GrigliaRigheIva.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheIva.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheIva.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheIva.ZOrderBy = Nothing
        Me.GrigliaRigheIva.zOrdineDescrescente = False
        Me.GrigliaRigheIva.ZRecordSource = Nothing
        Me.GrigliaRigheIva.zSelezBluConAspRiga = True
        Me.GrigliaRigheIva.zSpessoreBordo = 1
        Me.GrigliaRigheIva.ZTabTemp = ""
        Me.GrigliaRigheIva.zTred = False
        Me.GrigliaRigheIva.zValoreIniziale = Nothing
        '
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(16, 241)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(868, 193)
        Me.GrigliaRigheMov.TabIndex = 202
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheMov.zCaption = "registrazione contabile"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheMov.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheMov.ZOrderBy = Nothing
        Me.GrigliaRigheMov.zOrdineDescrescente = False
        Me.GrigliaRigheMov.ZRecordSource = Nothing
        Me.GrigliaRigheMov.zSelezBluConAspRiga = True
        Me.GrigliaRigheMov.zSpessoreBordo = 1
        Me.GrigliaRigheMov.ZTabTemp = ""
        Me.GrigliaRigheMov.zTred = False
        Me.GrigliaRigheMov.zValoreIniziale = Nothing
        '
        'TotDiControllo
        '
        Me.TotDiControllo.BackColor = System.Drawing.Color.Transparent
        Me.TotDiControllo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.TotDiControllo.Location = New System.Drawing.Point(516, 537)
        Me.TotDiControllo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.TotDiControllo.Name = "TotDiControllo"
        Me.TotDiControllo.Size = New System.Drawing.Size(196, 23)
        Me.TotDiControllo.TabIndex = 799
        Me.TotDiControllo.Value = ""
        Me.TotDiControllo.zAllineaDx = False
        Me.TotDiControllo.zCaption = "totale di controllo"
        Me.TotDiControllo.zColoreBlu = False
        Me.TotDiControllo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.TotDiControllo.zLunLabel = 115
        Me.TotDiControllo.zMaiuscolo = False
        Me.TotDiControllo.zMaxDecimali = -1
        Me.TotDiControllo.zMaxLength = 32767
        Me.TotDiControllo.zMultiLine = False
        Me.TotDiControllo.zNomeCampoField = Nothing
        Me.TotDiControllo.zNumDecimali = 2
        Me.TotDiControllo.zPriorita = 0
        Me.TotDiControllo.zRsData = ""
        Me.TotDiControllo.zTipo = GetType(Decimal)
        Me.TotDiControllo.zToolTipDescrizione = Nothing
        '
        'RegistrazioniIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(929, 586)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RegistrazioniIva"
        Me.Tag = "NOTAB"
        Me.Text = "Registrazioni Iva"
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.TabNuovoApri.PerformLayout()
        Me.FrameImpostazioniAnagrafica.ResumeLayout(False)
        Me.FrameRiprotocollo.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.PanelNuovoDaXml.ResumeLayout(False)
        Me.PanelNuovoDaXml.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.FrameDatiSpesometroFinoAl2016.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelDtIncasso.ResumeLayout(False)
        Me.PanelDtIncasso.PerformLayout()
        Me.TabDati6.ResumeLayout(False)
        Me.TabDati6.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.TabDati5.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.FrameRigaScad.ResumeLayout(False)
        Me.FramePagamento.ResumeLayout(False)
        Me.TabDati4.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.PanelAutofatturaXml.ResumeLayout(False)
        Me.PanelAutofatturaXml.PerformLayout()
        Me.FrameRevChargeAutofattura.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.FrameRevChargeCosto.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.PanelMsgImport.ResumeLayout(False)
        Me.PanelMsgImport.PerformLayout()
        Me.FrameRigaIva.ResumeLayout(False)
        Me.FrameImponibile.ResumeLayout(False)
        Me.FrameImponibile.PerformLayout()
        Me.PanelRipAcq.ResumeLayout(False)
        Me.PanelTotLordo.ResumeLayout(False)
        Me.PanelTotLordo.PerformLayout()
        Me.PanelImponibileIva.ResumeLayout(False)
        Me.PanelImponibileIva.PerformLayout()
        Me.PanelIvaInd.ResumeLayout(False)
        Me.PanelIvaInd.PerformLayout()
        Me.FrameContropartite.ResumeLayout(False)
        Me.FrameContropartite.PerformLayout()
        Me.PanelControp.ResumeLayout(False)
        Me.PanelControp.PerformLayout()
        Me.PanelControp2e3.ResumeLayout(False)
        Me.PanelRit.ResumeLayout(False)
        Me.PanelRit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
