Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart3()
        '
        'NProt
        '
        Me.NProt.zTipo = GetType(String)
        Me.NProt.zToolTipDescrizione = Nothing
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(299, -1)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(83, 20)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.Visible = False
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = CType(1, Byte)
        Me.Riva.zLunLabel = 60
        Me.Riva.zMaiuscolo = False
        Me.Riva.zMaxDecimali = -1
        Me.Riva.zMaxLength = 4
        Me.Riva.zMultiLine = False
        Me.Riva.zNomeCampoField = Nothing
        Me.Riva.zNumDecimali = 2
        Me.Riva.zPriorita = 0
        Me.Riva.zRsData = "tainte"
        Me.Riva.zTipo = GetType(String)
        Me.Riva.zToolTipDescrizione = Nothing
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(373, 0)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(83, 20)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = True
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = CType(1, Byte)
        Me.Anno.zLunLabel = 40
        Me.Anno.zMaiuscolo = False
        Me.Anno.zMaxDecimali = -1
        Me.Anno.zMaxLength = 32767
        Me.Anno.zMultiLine = False
        Me.Anno.zNomeCampoField = Nothing
        Me.Anno.zNumDecimali = 0
        Me.Anno.zPriorita = 0
        Me.Anno.zRsData = "TaInte"
        Me.Anno.zTipo = GetType(Short)
        Me.Anno.zToolTipDescrizione = Nothing
        '
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(259, 99)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(43, 24)
        Me.Est.TabIndex = 101
        Me.Est.Value = ""
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = CType(3, Byte)
        Me.Est.zLunLabel = 10
        Me.Est.zMaiuscolo = True
        Me.Est.zMaxDecimali = -1
        Me.Est.zMaxLength = 32767
        Me.Est.zMultiLine = False
        Me.Est.zNomeCampoField = "Est"
        Me.Est.zNumDecimali = 0
        Me.Est.zPriorita = 0
        Me.Est.zRsData = "TaInte"
        Me.Est.zTipo = GetType(String)
        Me.Est.zToolTipDescrizione = Nothing
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(174, 451)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(324, 50)
        Me.Label15.TabIndex = 0
        Me.Label15.zBackColor = System.Drawing.SystemColors.Control
        Me.Label15.zDimensione = CType(1, Byte)
        Me.Label15.zText = "Label15"
        Me.Label15.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(19, 424)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(569, 24)
        Me.Pagamento.TabIndex = 111
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "Codice pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = CType(3, Byte)
        Me.Pagamento.zEsceAncheSeNonEsiste = False
        Me.Pagamento.zEventoBinocolo = False
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 50
        Me.Pagamento.zLunLabel = 130
        Me.Pagamento.zMaiuscolo = True
        Me.Pagamento.zMaxLength = 32767
        Me.Pagamento.zNomeCampoDescr = "Descrizione"
        Me.Pagamento.zNomeCampoDescr1 = ""
        Me.Pagamento.zNomeCampoField = ""
        Me.Pagamento.zNomeCampoIngresso = "Cod"
        Me.Pagamento.zObbligatorio = False
        Me.Pagamento.zOrderBy = "cod"
        Me.Pagamento.zOrdineDescrescente = False
        Me.Pagamento.zPriorita = 0
        Me.Pagamento.zRecordSource = "Select * from zpagamento"
        Me.Pagamento.zRsData = "Tainte"
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = "Ricerca codici pagamento"
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = True
        '
        'NotaVar
        '
        Me.NotaVar.BackColor = System.Drawing.SystemColors.Control
        Me.NotaVar.Location = New System.Drawing.Point(19, 129)
        Me.NotaVar.Name = "NotaVar"
        Me.NotaVar.Size = New System.Drawing.Size(400, 26)
        Me.NotaVar.TabIndex = 102
        Me.NotaVar.Value = ""
        Me.NotaVar.zAllineaDx = False
        Me.NotaVar.zCaption = "Nota di variazione"
        Me.NotaVar.zDimensione = CType(3, Byte)
        Me.NotaVar.zLunLabel = 160
        Me.NotaVar.zNomeCampoField = ""
        Me.NotaVar.zPriorita = 0
        Me.NotaVar.zRecordSource = "select * from notevar"
        Me.NotaVar.zRsData = "tainte"
        Me.NotaVar.zT1Invisible = False
        '
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(19, 271)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(298, 24)
        Me.NDoc.TabIndex = 108
        Me.NDoc.Value = ""
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N. fattura/documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = CType(3, Byte)
        Me.NDoc.zLunLabel = 160
        Me.NDoc.zMaiuscolo = False
        Me.NDoc.zMaxDecimali = -1
        Me.NDoc.zMaxLength = 32767
        Me.NDoc.zMultiLine = False
        Me.NDoc.zNomeCampoField = ""
        Me.NDoc.zNumDecimali = 0
        Me.NDoc.zPriorita = 0
        Me.NDoc.zRsData = "TaInte"
        Me.NDoc.zTipo = GetType(String)
        Me.NDoc.zToolTipDescrizione = Nothing
        '
        'DtDoc
        '
        Me.DtDoc.BackColor = System.Drawing.Color.Transparent
        Me.DtDoc.Location = New System.Drawing.Point(19, 241)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(248, 24)
        Me.DtDoc.TabIndex = 107
        Me.DtDoc.Value = ""
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data fattura/documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = CType(3, Byte)
        Me.DtDoc.zLunLabel = 160
        Me.DtDoc.zMaiuscolo = False
        Me.DtDoc.zMaxDecimali = -1
        Me.DtDoc.zMaxLength = 32767
        Me.DtDoc.zMultiLine = False
        Me.DtDoc.zNomeCampoField = Nothing
        Me.DtDoc.zNumDecimali = 0
        Me.DtDoc.zPriorita = 0
        Me.DtDoc.zRsData = "TaInte"
        Me.DtDoc.zTipo = GetType(Date)
        Me.DtDoc.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(19, 299)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(463, 60)
        Me.Descrizione.TabIndex = 109
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = CType(3, Byte)
        Me.Descrizione.zLunLabel = 160
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(19, 210)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(100, 25)
        Me.CFPInte.TabIndex = 105
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "RtCombo"
        Me.CFPInte.zDimensione = CType(3, Byte)
        Me.CFPInte.zLunLabel = 76
        Me.CFPInte.zNomeCampoField = "CFP"
        Me.CFPInte.zPriorita = 5
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPInte.zRsData = "TaInte"
        Me.CFPInte.zT1Invisible = True
        '
        'TabDati6
        '
        Me.TabDati6.Controls.Add(Me.CkGiroCorrisp)
        Me.TabDati6.Controls.Add(Me.Frame2)
        Me.TabDati6.Location = New System.Drawing.Point(2, 2)
        Me.TabDati6.Name = "TabDati6"
        Me.TabDati6.Size = New System.Drawing.Size(912, 511)
        Me.TabDati6.TabIndex = 5
        Me.TabDati6.zEnabled = True
        Me.TabDati6.zText = "contanti/elettronici"
        Me.TabDati6.zVisible = True
        '
        'CkGiroCorrisp
        '
        Me.CkGiroCorrisp.AutoSize = True
        Me.CkGiroCorrisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkGiroCorrisp.ForeColor = System.Drawing.Color.Blue
        Me.CkGiroCorrisp.Location = New System.Drawing.Point(58, 117)
        Me.CkGiroCorrisp.Name = "CkGiroCorrisp"
        Me.CkGiroCorrisp.Size = New System.Drawing.Size(447, 20)
        Me.CkGiroCorrisp.TabIndex = 604
        Me.CkGiroCorrisp.Text = "Giroconto corrispettivi incassati in contanti o mezzi elettronici"
        Me.CkGiroCorrisp.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.TotGiroCorrisp)
        Me.Frame2.Controls.Add(Me.Importo2GiroCorrisp)
        Me.Frame2.Controls.Add(Me.Importo1GiroCorrisp)
        Me.Frame2.Controls.Add(Me.Conto2GiroCorrisp)
        Me.Frame2.Controls.Add(Me.DescrizioneGiroCorrisp)
        Me.Frame2.Controls.Add(Me.nProtGiroCorrisp)
        Me.Frame2.Controls.Add(Me.Conto1GiroCorrisp)
        Me.Frame2.Controls.Add(Me.ArticoloGiroCorrisp)
        Me.Frame2.Controls.Add(Me.CausaleGiroCorrisp)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(47, 130)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(803, 241)
        Me.Frame2.TabIndex = 605
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Green
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'TotGiroCorrisp
        '
        Me.TotGiroCorrisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotGiroCorrisp.Location = New System.Drawing.Point(598, 4)
        Me.TotGiroCorrisp.Name = "TotGiroCorrisp"
        Me.TotGiroCorrisp.Size = New System.Drawing.Size(202, 20)
        Me.TotGiroCorrisp.TabIndex = 610
        Me.TotGiroCorrisp.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotGiroCorrisp.zCaption = "Totale incassato"
        Me.TotGiroCorrisp.zDimensione = CType(2, Byte)
        Me.TotGiroCorrisp.ZLarghezza = 0
        Me.TotGiroCorrisp.zMaschera = "#,###,##0.00"
        Me.TotGiroCorrisp.zNoBordo = False
        '
        'Importo2GiroCorrisp
        '
        Me.Importo2GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Importo2GiroCorrisp.Location = New System.Drawing.Point(11, 154)
        Me.Importo2GiroCorrisp.Name = "Importo2GiroCorrisp"
        Me.Importo2GiroCorrisp.Size = New System.Drawing.Size(260, 24)
        Me.Importo2GiroCorrisp.TabIndex = 609
        Me.Importo2GiroCorrisp.Value = ""
        Me.Importo2GiroCorrisp.zAllineaDx = False
        Me.Importo2GiroCorrisp.zCaption = "Importo2"
        Me.Importo2GiroCorrisp.zColoreBlu = False
        Me.Importo2GiroCorrisp.zDimensione = CType(2, Byte)
        Me.Importo2GiroCorrisp.zLunLabel = 180
        Me.Importo2GiroCorrisp.zMaiuscolo = False
        Me.Importo2GiroCorrisp.zMaxDecimali = -1
        Me.Importo2GiroCorrisp.zMaxLength = 32767
        Me.Importo2GiroCorrisp.zMultiLine = False
        Me.Importo2GiroCorrisp.zNomeCampoField = Nothing
        Me.Importo2GiroCorrisp.zNumDecimali = 2
        Me.Importo2GiroCorrisp.zPriorita = 0
        Me.Importo2GiroCorrisp.zRsData = ""
        Me.Importo2GiroCorrisp.zTipo = GetType(Decimal)
        Me.Importo2GiroCorrisp.zToolTipDescrizione = Nothing
        '
        'Importo1GiroCorrisp
        '
        Me.Importo1GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Importo1GiroCorrisp.Location = New System.Drawing.Point(11, 95)
        Me.Importo1GiroCorrisp.Name = "Importo1GiroCorrisp"
        Me.Importo1GiroCorrisp.Size = New System.Drawing.Size(260, 23)
        Me.Importo1GiroCorrisp.TabIndex = 605
        Me.Importo1GiroCorrisp.Value = ""
        Me.Importo1GiroCorrisp.zAllineaDx = False
        Me.Importo1GiroCorrisp.zCaption = "Importo1"
        Me.Importo1GiroCorrisp.zColoreBlu = False
        Me.Importo1GiroCorrisp.zDimensione = CType(2, Byte)
        Me.Importo1GiroCorrisp.zLunLabel = 180
        Me.Importo1GiroCorrisp.zMaiuscolo = False
        Me.Importo1GiroCorrisp.zMaxDecimali = -1
        Me.Importo1GiroCorrisp.zMaxLength = 32767
        Me.Importo1GiroCorrisp.zMultiLine = False
        Me.Importo1GiroCorrisp.zNomeCampoField = Nothing
        Me.Importo1GiroCorrisp.zNumDecimali = 2
        Me.Importo1GiroCorrisp.zPriorita = 0
        Me.Importo1GiroCorrisp.zRsData = ""
        Me.Importo1GiroCorrisp.zTipo = GetType(Decimal)
        Me.Importo1GiroCorrisp.zToolTipDescrizione = Nothing
        '
        'Conto2GiroCorrisp
        '
        Me.Conto2GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Conto2GiroCorrisp.Location = New System.Drawing.Point(11, 129)
        Me.Conto2GiroCorrisp.Name = "Conto2GiroCorrisp"
        Me.Conto2GiroCorrisp.Size = New System.Drawing.Size(502, 23)
        Me.Conto2GiroCorrisp.TabIndex = 608
        Me.Conto2GiroCorrisp.Value = ""
        Me.Conto2GiroCorrisp.zAllineaDx = False
        Me.Conto2GiroCorrisp.zCaption = "Conto2 (incassi elettronici)"
        Me.Conto2GiroCorrisp.zColoreBlu = False
        Me.Conto2GiroCorrisp.zDimensione = CType(2, Byte)
        Me.Conto2GiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.Conto2GiroCorrisp.zEventoBinocolo = True
        Me.Conto2GiroCorrisp.zINIfile = ""
        Me.Conto2GiroCorrisp.zLunCod = 80
        Me.Conto2GiroCorrisp.zLunLabel = 180
        Me.Conto2GiroCorrisp.zMaiuscolo = True
        Me.Conto2GiroCorrisp.zMaxLength = 32767
        Me.Conto2GiroCorrisp.zNomeCampoDescr = "descrizione1"
        Me.Conto2GiroCorrisp.zNomeCampoDescr1 = ""
        Me.Conto2GiroCorrisp.zNomeCampoField = ""
        Me.Conto2GiroCorrisp.zNomeCampoIngresso = "cod"
        Me.Conto2GiroCorrisp.zObbligatorio = False
        Me.Conto2GiroCorrisp.zOrderBy = "cod"
        Me.Conto2GiroCorrisp.zOrdineDescrescente = False
        Me.Conto2GiroCorrisp.zPriorita = 0
        Me.Conto2GiroCorrisp.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Conto2GiroCorrisp.zRsData = ""
        Me.Conto2GiroCorrisp.zSt = Nothing
        Me.Conto2GiroCorrisp.zTipo = GetType(String)
        Me.Conto2GiroCorrisp.zTitolo = "Ricerca piano dei conti"
        Me.Conto2GiroCorrisp.zToolTipDescrizione = Nothing
        Me.Conto2GiroCorrisp.zTrePt = True
        '
        'DescrizioneGiroCorrisp
        '
        Me.DescrizioneGiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneGiroCorrisp.Location = New System.Drawing.Point(11, 183)
        Me.DescrizioneGiroCorrisp.Name = "DescrizioneGiroCorrisp"
        Me.DescrizioneGiroCorrisp.Size = New System.Drawing.Size(458, 32)
        Me.DescrizioneGiroCorrisp.TabIndex = 607
        Me.DescrizioneGiroCorrisp.Value = ""
        Me.DescrizioneGiroCorrisp.zAllineaDx = False
        Me.DescrizioneGiroCorrisp.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneGiroCorrisp.zColoreBlu = False
        Me.DescrizioneGiroCorrisp.zDimensione = CType(1, Byte)
        Me.DescrizioneGiroCorrisp.zLunLabel = 180
        Me.DescrizioneGiroCorrisp.zMaiuscolo = False
        Me.DescrizioneGiroCorrisp.zMaxDecimali = -1
        Me.DescrizioneGiroCorrisp.zMaxLength = 32767
        Me.DescrizioneGiroCorrisp.zMultiLine = True
        Me.DescrizioneGiroCorrisp.zNomeCampoField = Nothing
        Me.DescrizioneGiroCorrisp.zNumDecimali = 0
        Me.DescrizioneGiroCorrisp.zPriorita = 0
        Me.DescrizioneGiroCorrisp.zRsData = ""
        Me.DescrizioneGiroCorrisp.zTipo = GetType(String)
        Me.DescrizioneGiroCorrisp.zToolTipDescrizione = Nothing
        '
        'nProtGiroCorrisp
        '
        Me.nProtGiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.nProtGiroCorrisp.Enabled = False
        Me.nProtGiroCorrisp.Location = New System.Drawing.Point(643, 30)
        Me.nProtGiroCorrisp.Name = "nProtGiroCorrisp"
        Me.nProtGiroCorrisp.Size = New System.Drawing.Size(82, 20)
        Me.nProtGiroCorrisp.TabIndex = 16
        Me.nProtGiroCorrisp.Value = ""
        Me.nProtGiroCorrisp.zAllineaDx = True
        Me.nProtGiroCorrisp.zCaption = "n.prot."
        Me.nProtGiroCorrisp.zColoreBlu = False
        Me.nProtGiroCorrisp.zDimensione = CType(5, Byte)
        Me.nProtGiroCorrisp.zLunLabel = 40
        Me.nProtGiroCorrisp.zMaiuscolo = False
        Me.nProtGiroCorrisp.zMaxDecimali = -1
        Me.nProtGiroCorrisp.zMaxLength = 32767
        Me.nProtGiroCorrisp.zMultiLine = False
        Me.nProtGiroCorrisp.zNomeCampoField = Nothing
        Me.nProtGiroCorrisp.zNumDecimali = 0
        Me.nProtGiroCorrisp.zPriorita = 0
        Me.nProtGiroCorrisp.zRsData = ""
        Me.nProtGiroCorrisp.zTipo = GetType(Short)
        Me.nProtGiroCorrisp.zToolTipDescrizione = Nothing
        '
        'Conto1GiroCorrisp
        '
        Me.Conto1GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Conto1GiroCorrisp.Location = New System.Drawing.Point(11, 70)
        Me.Conto1GiroCorrisp.Name = "Conto1GiroCorrisp"
        Me.Conto1GiroCorrisp.Size = New System.Drawing.Size(502, 23)
        Me.Conto1GiroCorrisp.TabIndex = 604
        Me.Conto1GiroCorrisp.Value = ""
        Me.Conto1GiroCorrisp.zAllineaDx = False
        Me.Conto1GiroCorrisp.zCaption = "Conto1 (cassa contanti)"
        Me.Conto1GiroCorrisp.zColoreBlu = False
        Me.Conto1GiroCorrisp.zDimensione = CType(2, Byte)
        Me.Conto1GiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.Conto1GiroCorrisp.zEventoBinocolo = True
        Me.Conto1GiroCorrisp.zINIfile = ""
        Me.Conto1GiroCorrisp.zLunCod = 80
        Me.Conto1GiroCorrisp.zLunLabel = 180
        Me.Conto1GiroCorrisp.zMaiuscolo = True
        Me.Conto1GiroCorrisp.zMaxLength = 32767
        Me.Conto1GiroCorrisp.zNomeCampoDescr = "descrizione1"
        Me.Conto1GiroCorrisp.zNomeCampoDescr1 = ""
        Me.Conto1GiroCorrisp.zNomeCampoField = ""
        Me.Conto1GiroCorrisp.zNomeCampoIngresso = "cod"
        Me.Conto1GiroCorrisp.zObbligatorio = False
        Me.Conto1GiroCorrisp.zOrderBy = "cod"
        Me.Conto1GiroCorrisp.zOrdineDescrescente = False
        Me.Conto1GiroCorrisp.zPriorita = 0
        Me.Conto1GiroCorrisp.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Conto1GiroCorrisp.zRsData = ""
        Me.Conto1GiroCorrisp.zSt = Nothing
        Me.Conto1GiroCorrisp.zTipo = GetType(String)
        Me.Conto1GiroCorrisp.zTitolo = "Ricerca piano dei conti"
        Me.Conto1GiroCorrisp.zToolTipDescrizione = Nothing
        Me.Conto1GiroCorrisp.zTrePt = True
        '
        'ArticoloGiroCorrisp
        '
        Me.ArticoloGiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloGiroCorrisp.Enabled = False
        Me.ArticoloGiroCorrisp.Location = New System.Drawing.Point(731, 30)
        Me.ArticoloGiroCorrisp.Name = "ArticoloGiroCorrisp"
        Me.ArticoloGiroCorrisp.Size = New System.Drawing.Size(69, 20)
        Me.ArticoloGiroCorrisp.TabIndex = 4
        Me.ArticoloGiroCorrisp.Value = ""
        Me.ArticoloGiroCorrisp.zAllineaDx = True
        Me.ArticoloGiroCorrisp.zCaption = "n.reg."
        Me.ArticoloGiroCorrisp.zColoreBlu = False
        Me.ArticoloGiroCorrisp.zDimensione = CType(5, Byte)
        Me.ArticoloGiroCorrisp.zLunLabel = 30
        Me.ArticoloGiroCorrisp.zMaiuscolo = False
        Me.ArticoloGiroCorrisp.zMaxDecimali = -1
        Me.ArticoloGiroCorrisp.zMaxLength = 32767
        Me.ArticoloGiroCorrisp.zMultiLine = False
        Me.ArticoloGiroCorrisp.zNomeCampoField = Nothing
        Me.ArticoloGiroCorrisp.zNumDecimali = 0
        Me.ArticoloGiroCorrisp.zPriorita = 0
        Me.ArticoloGiroCorrisp.zRsData = ""
        Me.ArticoloGiroCorrisp.zTipo = GetType(Short)
        Me.ArticoloGiroCorrisp.zToolTipDescrizione = Nothing
        '
        'CausaleGiroCorrisp
        '
        Me.CausaleGiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.CausaleGiroCorrisp.Location = New System.Drawing.Point(11, 30)
        Me.CausaleGiroCorrisp.Name = "CausaleGiroCorrisp"
        Me.CausaleGiroCorrisp.Size = New System.Drawing.Size(502, 23)
        Me.CausaleGiroCorrisp.TabIndex = 603
        Me.CausaleGiroCorrisp.Value = ""
        Me.CausaleGiroCorrisp.zAllineaDx = False
        Me.CausaleGiroCorrisp.zCaption = "Causale contabile"
        Me.CausaleGiroCorrisp.zColoreBlu = False
        Me.CausaleGiroCorrisp.zDimensione = CType(2, Byte)
        Me.CausaleGiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.CausaleGiroCorrisp.zEventoBinocolo = False
        Me.CausaleGiroCorrisp.zINIfile = ""
        Me.CausaleGiroCorrisp.zLunCod = 80
        Me.CausaleGiroCorrisp.zLunLabel = 180
        Me.CausaleGiroCorrisp.zMaiuscolo = True
        Me.CausaleGiroCorrisp.zMaxLength = 32767
        Me.CausaleGiroCorrisp.zNomeCampoDescr = "descrizione"
        Me.CausaleGiroCorrisp.zNomeCampoDescr1 = ""
        Me.CausaleGiroCorrisp.zNomeCampoField = ""
        Me.CausaleGiroCorrisp.zNomeCampoIngresso = "cod"
        Me.CausaleGiroCorrisp.zObbligatorio = False
        Me.CausaleGiroCorrisp.zOrderBy = "cod"
        Me.CausaleGiroCorrisp.zOrdineDescrescente = False
        Me.CausaleGiroCorrisp.zPriorita = 0
        Me.CausaleGiroCorrisp.zRecordSource = "Select * from zCausaliArt"
        Me.CausaleGiroCorrisp.zRsData = ""
        Me.CausaleGiroCorrisp.zSt = Nothing
        Me.CausaleGiroCorrisp.zTipo = GetType(String)
        Me.CausaleGiroCorrisp.zTitolo = "Ricerca causali contabili"
        Me.CausaleGiroCorrisp.zToolTipDescrizione = Nothing
        Me.CausaleGiroCorrisp.zTrePt = True
        '
        'TabDati5
        '
        Me.TabDati5.Controls.Add(Me.Frame6)
        Me.TabDati5.Location = New System.Drawing.Point(2, 2)
        Me.TabDati5.Name = "TabDati5"
        Me.TabDati5.Size = New System.Drawing.Size(912, 511)
        Me.TabDati5.TabIndex = 4
        Me.TabDati5.zEnabled = True
        Me.TabDati5.zText = "pagamento e scadenze"
        Me.TabDati5.zVisible = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.pApreRegFatture)
        Me.Frame6.Controls.Add(Me.FrameRigaScad)
        Me.Frame6.Controls.Add(Me.TotPagamentoContestuale)
        Me.Frame6.Controls.Add(Me.Differenza)
        Me.Frame6.Controls.Add(Me.McHelp8)
        Me.Frame6.Controls.Add(Me.TotDaPagare)
        Me.Frame6.Controls.Add(Me.LabelPagamenti)
        Me.Frame6.Controls.Add(Me.McHelp5)
        Me.Frame6.Controls.Add(Me.Label16)
        Me.Frame6.Controls.Add(Me.TotAnticipi)
        Me.Frame6.Controls.Add(Me.LabelScadenzeCreate)
        Me.Frame6.Controls.Add(Me.GrigliaRigheScad)
        Me.Frame6.Controls.Add(Me.GrigliaAnticipi)
        Me.Frame6.Controls.Add(Me.pImpostaPagamento_e_scadenze)
        Me.Frame6.Controls.Add(Me.CKPagamento)
        Me.Frame6.Controls.Add(Me.FramePagamento)
        Me.Frame6.Controls.Add(Me.PNuovaRigaScad)
        Me.Frame6.Controls.Add(Me.TotScad)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(4, 4)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(904, 503)
        Me.Frame6.TabIndex = 60
        Me.Frame6.zCaption = "Registrazione pagamento e creazione scadenze"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 0
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'pApreRegFatture
        '
        Me.pApreRegFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pApreRegFatture.ForeColor = System.Drawing.Color.Blue
        Me.pApreRegFatture.Location = New System.Drawing.Point(545, 460)
        Me.pApreRegFatture.Name = "pApreRegFatture"
        Me.pApreRegFatture.Size = New System.Drawing.Size(86, 30)
        Me.pApreRegFatture.TabIndex = 615
        Me.pApreRegFatture.Text = "Collega DDT"
        Me.pApreRegFatture.UseVisualStyleBackColor = True
        '
        'FrameRigaScad
        '
        Me.FrameRigaScad.Controls.Add(Me.pChiudiRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.ModoPagamentoScad)
        Me.FrameRigaScad.Controls.Add(Me.DiSc)
        Me.FrameRigaScad.Controls.Add(Me.NSc)
        Me.FrameRigaScad.Controls.Add(Me.AutoScad)
        Me.FrameRigaScad.Controls.Add(Me.Saldo)
        Me.FrameRigaScad.Controls.Add(Me.nlScad)
        Me.FrameRigaScad.Controls.Add(Me.AP)
        Me.FrameRigaScad.Controls.Add(Me.pEliminaRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.TipoScad)
        Me.FrameRigaScad.Controls.Add(Me.pConfermaRigaScad)
        Me.FrameRigaScad.Controls.Add(Me.PosiScad)
        Me.FrameRigaScad.Controls.Add(Me.DescrizioneScad)
        Me.FrameRigaScad.Controls.Add(Me.DataScad)
        Me.FrameRigaScad.Controls.Add(Me.ImportoScad)
        Me.FrameRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaScad.Location = New System.Drawing.Point(31, 277)
        Me.FrameRigaScad.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaScad.Name = "FrameRigaScad"
        Me.FrameRigaScad.Size = New System.Drawing.Size(860, 89)
        Me.FrameRigaScad.TabIndex = 20
        Me.FrameRigaScad.zCaption = "inserimento/modifica scadenza"
        Me.FrameRigaScad.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaScad.zColoreLabel = System.Drawing.Color.Green
        Me.FrameRigaScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaScad.zSpessoreBordo = 1
        Me.FrameRigaScad.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaScad.zTred = False
        '
        'pChiudiRigaScad
        '
        Me.pChiudiRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pChiudiRigaScad.ForeColor = System.Drawing.Color.Black
        Me.pChiudiRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiudiRigaScad.Location = New System.Drawing.Point(840, 8)
        Me.pChiudiRigaScad.Name = "pChiudiRigaScad"
        Me.pChiudiRigaScad.Size = New System.Drawing.Size(16, 19)
        Me.pChiudiRigaScad.TabIndex = 710
        Me.pChiudiRigaScad.Text = "X"
        Me.pChiudiRigaScad.UseVisualStyleBackColor = True
        Me.pChiudiRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pChiudiRigaScad.zTred = False
        '
        'ModoPagamentoScad
        '
        Me.ModoPagamentoScad.BackColor = System.Drawing.Color.Transparent
        Me.ModoPagamentoScad.Location = New System.Drawing.Point(366, 20)
        Me.ModoPagamentoScad.Name = "ModoPagamentoScad"
        Me.ModoPagamentoScad.Size = New System.Drawing.Size(142, 18)
        Me.ModoPagamentoScad.TabIndex = 709
        Me.ModoPagamentoScad.Value = ""
        Me.ModoPagamentoScad.zAllineaDx = False
        Me.ModoPagamentoScad.zCaption = "modo pag.PA"
        Me.ModoPagamentoScad.zColoreBlu = False
        Me.ModoPagamentoScad.zDimensione = CType(5, Byte)
        Me.ModoPagamentoScad.zEsceAncheSeNonEsiste = False
        Me.ModoPagamentoScad.zEventoBinocolo = False
        Me.ModoPagamentoScad.zINIfile = ""
        Me.ModoPagamentoScad.zLunCod = 50
        Me.ModoPagamentoScad.zLunLabel = 70
        Me.ModoPagamentoScad.zMaiuscolo = True
        Me.ModoPagamentoScad.zMaxLength = 32767
        Me.ModoPagamentoScad.zNomeCampoDescr = "Descrizione"
        Me.ModoPagamentoScad.zNomeCampoDescr1 = ""
        Me.ModoPagamentoScad.zNomeCampoField = "ModoPagamento"
        Me.ModoPagamentoScad.zNomeCampoIngresso = "cod"
        Me.ModoPagamentoScad.zObbligatorio = False
        Me.ModoPagamentoScad.zOrderBy = "cod"
        Me.ModoPagamentoScad.zOrdineDescrescente = False
        Me.ModoPagamentoScad.zPriorita = 0
        Me.ModoPagamentoScad.zRecordSource = "Select * from PA_ModoPagamento"
        Me.ModoPagamentoScad.zRsData = "TaRigheScad"
        Me.ModoPagamentoScad.zSt = Nothing
        Me.ModoPagamentoScad.zTipo = GetType(String)
        Me.ModoPagamentoScad.zTitolo = "Ricerca Piano dei Conti"
        Me.ModoPagamentoScad.zToolTipDescrizione = Nothing
        Me.ModoPagamentoScad.zTrePt = False
        '
        'DiSc
        '
        Me.DiSc.BackColor = System.Drawing.Color.Transparent
        Me.DiSc.Location = New System.Drawing.Point(759, 10)
        Me.DiSc.Name = "DiSc"
        Me.DiSc.Size = New System.Drawing.Size(36, 18)
        Me.DiSc.TabIndex = 708
        Me.DiSc.Value = ""
        Me.DiSc.zAllineaDx = False
        Me.DiSc.zCaption = "di"
        Me.DiSc.zColoreBlu = False
        Me.DiSc.zDimensione = CType(5, Byte)
        Me.DiSc.zLunLabel = 15
        Me.DiSc.zMaiuscolo = False
        Me.DiSc.zMaxDecimali = -1
        Me.DiSc.zMaxLength = 32767
        Me.DiSc.zMultiLine = False
        Me.DiSc.zNomeCampoField = ""
        Me.DiSc.zNumDecimali = 0
        Me.DiSc.zPriorita = 0
        Me.DiSc.zRsData = "TaRigheScad"
        Me.DiSc.zTipo = GetType(String)
        Me.DiSc.zToolTipDescrizione = Nothing
        '
        'NSc
        '
        Me.NSc.BackColor = System.Drawing.Color.Transparent
        Me.NSc.Location = New System.Drawing.Point(710, 11)
        Me.NSc.Name = "NSc"
        Me.NSc.Size = New System.Drawing.Size(49, 18)
        Me.NSc.TabIndex = 707
        Me.NSc.Value = ""
        Me.NSc.zAllineaDx = False
        Me.NSc.zCaption = "scad."
        Me.NSc.zColoreBlu = False
        Me.NSc.zDimensione = CType(5, Byte)
        Me.NSc.zLunLabel = 30
        Me.NSc.zMaiuscolo = False
        Me.NSc.zMaxDecimali = -1
        Me.NSc.zMaxLength = 32767
        Me.NSc.zMultiLine = False
        Me.NSc.zNomeCampoField = ""
        Me.NSc.zNumDecimali = 0
        Me.NSc.zPriorita = 0
        Me.NSc.zRsData = "TaRigheScad"
        Me.NSc.zTipo = GetType(String)
        Me.NSc.zToolTipDescrizione = Nothing
        '
        'AutoScad
        '
        Me.AutoScad.BackColor = System.Drawing.Color.Transparent
        Me.AutoScad.Enabled = False
        Me.AutoScad.Location = New System.Drawing.Point(8, 68)
        Me.AutoScad.Name = "AutoScad"
        Me.AutoScad.Size = New System.Drawing.Size(65, 18)
        Me.AutoScad.TabIndex = 49
        Me.AutoScad.Value = ""
        Me.AutoScad.zAllineaDx = False
        Me.AutoScad.zCaption = "AutoScad"
        Me.AutoScad.zColoreBlu = False
        Me.AutoScad.zDimensione = CType(5, Byte)
        Me.AutoScad.zLunLabel = 100
        Me.AutoScad.zMaiuscolo = False
        Me.AutoScad.zMaxDecimali = -1
        Me.AutoScad.zMaxLength = 32767
        Me.AutoScad.zMultiLine = False
        Me.AutoScad.zNomeCampoField = "Auto"
        Me.AutoScad.zNumDecimali = 2
        Me.AutoScad.zPriorita = 0
        Me.AutoScad.zRsData = "TaRigheScad"
        Me.AutoScad.zTipo = GetType(Boolean)
        Me.AutoScad.zToolTipDescrizione = Nothing
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Enabled = False
        Me.Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Saldo.Location = New System.Drawing.Point(544, 9)
        Me.Saldo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(106, 20)
        Me.Saldo.TabIndex = 48
        Me.Saldo.Value = ""
        Me.Saldo.Visible = False
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "scadenza saldata"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = CType(5, Byte)
        Me.Saldo.zLunLabel = 120
        Me.Saldo.zMaiuscolo = False
        Me.Saldo.zMaxDecimali = -1
        Me.Saldo.zMaxLength = 32767
        Me.Saldo.zMultiLine = False
        Me.Saldo.zNomeCampoField = Nothing
        Me.Saldo.zNumDecimali = 2
        Me.Saldo.zPriorita = 0
        Me.Saldo.zRsData = "TaRigheScad"
        Me.Saldo.zTipo = GetType(Boolean)
        Me.Saldo.zToolTipDescrizione = Nothing
        '
        'nlScad
        '
        Me.nlScad.BackColor = System.Drawing.Color.Transparent
        Me.nlScad.Enabled = False
        Me.nlScad.Location = New System.Drawing.Point(829, 47)
        Me.nlScad.Name = "nlScad"
        Me.nlScad.Size = New System.Drawing.Size(28, 20)
        Me.nlScad.TabIndex = 47
        Me.nlScad.Value = ""
        Me.nlScad.zAllineaDx = False
        Me.nlScad.zCaption = "nlScad"
        Me.nlScad.zColoreBlu = False
        Me.nlScad.zDimensione = CType(5, Byte)
        Me.nlScad.zLunLabel = 0
        Me.nlScad.zMaiuscolo = False
        Me.nlScad.zMaxDecimali = -1
        Me.nlScad.zMaxLength = 32767
        Me.nlScad.zMultiLine = False
        Me.nlScad.zNomeCampoField = "nl"
        Me.nlScad.zNumDecimali = 0
        Me.nlScad.zPriorita = 0
        Me.nlScad.zRsData = "TaRigheScad"
        Me.nlScad.zTipo = GetType(String)
        Me.nlScad.zToolTipDescrizione = Nothing
        '
        'AP
        '
        Me.AP.BackColor = System.Drawing.SystemColors.Control
        Me.AP.Location = New System.Drawing.Point(3, 15)
        Me.AP.Name = "AP"
        Me.AP.Size = New System.Drawing.Size(123, 23)
        Me.AP.TabIndex = 700
        Me.AP.Value = ""
        Me.AP.zAllineaDx = False
        Me.AP.zCaption = "RtCombo"
        Me.AP.zDimensione = CType(1, Byte)
        Me.AP.zLunLabel = 99
        Me.AP.zNomeCampoField = ""
        Me.AP.zPriorita = 0
        Me.AP.zRecordSource = "Select * from ScadenzeAP"
        Me.AP.zRsData = "TaRigheScad"
        Me.AP.zT1Invisible = True
        '
        'pEliminaRigaScad
        '
        Me.pEliminaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaScad.Location = New System.Drawing.Point(722, 39)
        Me.pEliminaRigaScad.Name = "pEliminaRigaScad"
        Me.pEliminaRigaScad.Size = New System.Drawing.Size(78, 45)
        Me.pEliminaRigaScad.TabIndex = 706
        Me.pEliminaRigaScad.Text = "elimina scadenza"
        Me.pEliminaRigaScad.UseVisualStyleBackColor = True
        Me.pEliminaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Cancella
        Me.pEliminaRigaScad.zTred = False
        '
        'TipoScad
        '
        Me.TipoScad.BackColor = System.Drawing.Color.Transparent
        Me.TipoScad.Location = New System.Drawing.Point(132, 15)
        Me.TipoScad.Name = "TipoScad"
        Me.TipoScad.Size = New System.Drawing.Size(221, 23)
        Me.TipoScad.TabIndex = 701
        Me.TipoScad.Value = ""
        Me.TipoScad.zAllineaDx = False
        Me.TipoScad.zCaption = "Tipo scadenza"
        Me.TipoScad.zColoreBlu = False
        Me.TipoScad.zDimensione = CType(2, Byte)
        Me.TipoScad.zEsceAncheSeNonEsiste = False
        Me.TipoScad.zEventoBinocolo = False
        Me.TipoScad.zINIfile = ""
        Me.TipoScad.zLunCod = 30
        Me.TipoScad.zLunLabel = 100
        Me.TipoScad.zMaiuscolo = True
        Me.TipoScad.zMaxLength = 32767
        Me.TipoScad.zNomeCampoDescr = "Descrizione"
        Me.TipoScad.zNomeCampoDescr1 = ""
        Me.TipoScad.zNomeCampoField = "Tipo"
        Me.TipoScad.zNomeCampoIngresso = "Cod"
        Me.TipoScad.zObbligatorio = False
        Me.TipoScad.zOrderBy = "cod"
        Me.TipoScad.zOrdineDescrescente = False
        Me.TipoScad.zPriorita = 0
        Me.TipoScad.zRecordSource = "Select * from TipiPagamento"
        Me.TipoScad.zRsData = "TaRigheScad"
        Me.TipoScad.zSt = Nothing
        Me.TipoScad.zTipo = GetType(String)
        Me.TipoScad.zTitolo = "Ricerca tipi scadenze"
        Me.TipoScad.zToolTipDescrizione = Nothing
        Me.TipoScad.zTrePt = False
        '
        'pConfermaRigaScad
        '
        Me.pConfermaRigaScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaRigaScad.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaRigaScad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaRigaScad.Location = New System.Drawing.Point(628, 39)
        Me.pConfermaRigaScad.Name = "pConfermaRigaScad"
        Me.pConfermaRigaScad.Size = New System.Drawing.Size(88, 46)
        Me.pConfermaRigaScad.TabIndex = 705
        Me.pConfermaRigaScad.Text = "conferma scadenza"
        Me.pConfermaRigaScad.UseVisualStyleBackColor = True
        Me.pConfermaRigaScad.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.pConfermaRigaScad.zTred = False
        '
        'PosiScad
        '
        Me.PosiScad.BackColor = System.Drawing.Color.Transparent
        Me.PosiScad.Enabled = False
        Me.PosiScad.Location = New System.Drawing.Point(829, 63)
        Me.PosiScad.Name = "PosiScad"
        Me.PosiScad.Size = New System.Drawing.Size(28, 21)
        Me.PosiScad.TabIndex = 12
        Me.PosiScad.Value = ""
        Me.PosiScad.zAllineaDx = False
        Me.PosiScad.zCaption = "PosiScad"
        Me.PosiScad.zColoreBlu = False
        Me.PosiScad.zDimensione = CType(5, Byte)
        Me.PosiScad.zLunLabel = 0
        Me.PosiScad.zMaiuscolo = False
        Me.PosiScad.zMaxDecimali = -1
        Me.PosiScad.zMaxLength = 32767
        Me.PosiScad.zMultiLine = False
        Me.PosiScad.zNomeCampoField = "Posi"
        Me.PosiScad.zNumDecimali = 0
        Me.PosiScad.zPriorita = 0
        Me.PosiScad.zRsData = "TaRigheScad"
        Me.PosiScad.zTipo = GetType(String)
        Me.PosiScad.zToolTipDescrizione = Nothing
        '
        'DescrizioneScad
        '
        Me.DescrizioneScad.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneScad.Location = New System.Drawing.Point(364, 47)
        Me.DescrizioneScad.Name = "DescrizioneScad"
        Me.DescrizioneScad.Size = New System.Drawing.Size(258, 33)
        Me.DescrizioneScad.TabIndex = 704
        Me.DescrizioneScad.Value = ""
        Me.DescrizioneScad.zAllineaDx = False
        Me.DescrizioneScad.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneScad.zColoreBlu = False
        Me.DescrizioneScad.zDimensione = CType(1, Byte)
        Me.DescrizioneScad.zLunLabel = 60
        Me.DescrizioneScad.zMaiuscolo = False
        Me.DescrizioneScad.zMaxDecimali = -1
        Me.DescrizioneScad.zMaxLength = 32767
        Me.DescrizioneScad.zMultiLine = True
        Me.DescrizioneScad.zNomeCampoField = "Descrizione"
        Me.DescrizioneScad.zNumDecimali = 0
        Me.DescrizioneScad.zPriorita = 0
        Me.DescrizioneScad.zRsData = "TaRigheScad"
        Me.DescrizioneScad.zTipo = GetType(String)
        Me.DescrizioneScad.zToolTipDescrizione = Nothing
        '
        'DataScad
        '
        Me.DataScad.BackColor = System.Drawing.Color.Transparent
        Me.DataScad.Location = New System.Drawing.Point(132, 39)
        Me.DataScad.Name = "DataScad"
        Me.DataScad.Size = New System.Drawing.Size(185, 23)
        Me.DataScad.TabIndex = 702
        Me.DataScad.Value = ""
        Me.DataScad.zAllineaDx = False
        Me.DataScad.zCaption = "Data scadenza"
        Me.DataScad.zColoreBlu = False
        Me.DataScad.zDimensione = CType(2, Byte)
        Me.DataScad.zLunLabel = 100
        Me.DataScad.zMaiuscolo = False
        Me.DataScad.zMaxDecimali = -1
        Me.DataScad.zMaxLength = 32767
        Me.DataScad.zMultiLine = False
        Me.DataScad.zNomeCampoField = Nothing
        Me.DataScad.zNumDecimali = 0
        Me.DataScad.zPriorita = 0
        Me.DataScad.zRsData = "TaRigheScad"
        Me.DataScad.zTipo = GetType(Date)
        Me.DataScad.zToolTipDescrizione = Nothing
        '
        'ImportoScad
        '
        Me.ImportoScad.BackColor = System.Drawing.Color.Transparent
        Me.ImportoScad.Location = New System.Drawing.Point(132, 63)
        Me.ImportoScad.Name = "ImportoScad"
        Me.ImportoScad.Size = New System.Drawing.Size(185, 23)
        Me.ImportoScad.TabIndex = 703
        Me.ImportoScad.Value = ""
        Me.ImportoScad.zAllineaDx = False
        Me.ImportoScad.zCaption = "Importo"
        Me.ImportoScad.zColoreBlu = False
        Me.ImportoScad.zDimensione = CType(2, Byte)
        Me.ImportoScad.zLunLabel = 100
        Me.ImportoScad.zMaiuscolo = False
        Me.ImportoScad.zMaxDecimali = -1
        Me.ImportoScad.zMaxLength = 32767
        Me.ImportoScad.zMultiLine = False
        Me.ImportoScad.zNomeCampoField = "importo"
        Me.ImportoScad.zNumDecimali = 0
        Me.ImportoScad.zPriorita = 0
        Me.ImportoScad.zRsData = "TaRigheScad"
        Me.ImportoScad.zTipo = GetType(String)
        Me.ImportoScad.zToolTipDescrizione = Nothing
        '
        'TotPagamentoContestuale
        '
        Me.TotPagamentoContestuale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPagamentoContestuale.ForeColor = System.Drawing.Color.Green
        Me.TotPagamentoContestuale.Location = New System.Drawing.Point(653, 422)
        Me.TotPagamentoContestuale.Name = "TotPagamentoContestuale"
        Me.TotPagamentoContestuale.Size = New System.Drawing.Size(229, 20)
        Me.TotPagamentoContestuale.TabIndex = 614
        Me.TotPagamentoContestuale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotPagamentoContestuale.zCaption = "pagamento               "
        Me.TotPagamentoContestuale.zDimensione = CType(2, Byte)
        Me.TotPagamentoContestuale.ZLarghezza = 0
        Me.TotPagamentoContestuale.zMaschera = "#,###,##0.00"
        Me.TotPagamentoContestuale.zNoBordo = False
        '
        'Differenza
        '
        Me.Differenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Differenza.ForeColor = System.Drawing.Color.Green
        Me.Differenza.Location = New System.Drawing.Point(651, 470)
        Me.Differenza.Name = "Differenza"
        Me.Differenza.Size = New System.Drawing.Size(231, 20)
        Me.Differenza.TabIndex = 613
        Me.Differenza.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Differenza.zCaption = "Differenza                 "
        Me.Differenza.zDimensione = CType(2, Byte)
        Me.Differenza.ZLarghezza = 0
        Me.Differenza.zMaschera = "#,###,##0.00"
        Me.Differenza.zNoBordo = False
        '
        'McHelp8
        '
        Me.McHelp8.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp8.Location = New System.Drawing.Point(287, 379)
        Me.McHelp8.Name = "McHelp8"
        Me.McHelp8.Size = New System.Drawing.Size(23, 20)
        Me.McHelp8.TabIndex = 612
        Me.McHelp8.TabStop = False
        Me.McHelp8.zCaption = "istruzioni su anticipi"
        Me.McHelp8.zDimensione = CType(5, Byte)
        Me.McHelp8.zFileDaAprire = "ApprofondimentiRegistrazioneAnticipi.aspx"
        '
        'TotDaPagare
        '
        Me.TotDaPagare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotDaPagare.ForeColor = System.Drawing.Color.Green
        Me.TotDaPagare.Location = New System.Drawing.Point(652, 375)
        Me.TotDaPagare.Name = "TotDaPagare"
        Me.TotDaPagare.Size = New System.Drawing.Size(230, 20)
        Me.TotDaPagare.TabIndex = 96
        Me.TotDaPagare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotDaPagare.zCaption = "totale da pagare       "
        Me.TotDaPagare.zDimensione = CType(2, Byte)
        Me.TotDaPagare.ZLarghezza = 0
        Me.TotDaPagare.zMaschera = "#,###,##0.00"
        Me.TotDaPagare.zNoBordo = False
        '
        'LabelPagamenti
        '
        Me.LabelPagamenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPagamenti.Location = New System.Drawing.Point(567, 19)
        Me.LabelPagamenti.Name = "LabelPagamenti"
        Me.LabelPagamenti.Size = New System.Drawing.Size(324, 59)
        Me.LabelPagamenti.TabIndex = 108
        Me.LabelPagamenti.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPagamenti.zDimensione = CType(1, Byte)
        Me.LabelPagamenti.zText = "LabelPagamenti"
        Me.LabelPagamenti.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp5
        '
        Me.McHelp5.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp5.Location = New System.Drawing.Point(16, 22)
        Me.McHelp5.Name = "McHelp5"
        Me.McHelp5.Size = New System.Drawing.Size(451, 40)
        Me.McHelp5.TabIndex = 98
        Me.McHelp5.TabStop = False
        Me.McHelp5.zCaption = "Clicca quì per istruzioni sulla registrazione del pagamento contesutuale alla fatt" &
    "ura"
        Me.McHelp5.zDimensione = CType(2, Byte)
        Me.McHelp5.zFileDaAprire = "RegistrazioniIva-McHelp.html#DatiPagamentoScadenze"
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(392, 84)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(337, 54)
        Me.Label16.TabIndex = 97
        Me.Label16.zBackColor = System.Drawing.SystemColors.Control
        Me.Label16.zDimensione = CType(1, Byte)
        Me.Label16.zText = "Label16"
        Me.Label16.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TotAnticipi
        '
        Me.TotAnticipi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotAnticipi.ForeColor = System.Drawing.Color.Green
        Me.TotAnticipi.Location = New System.Drawing.Point(653, 399)
        Me.TotAnticipi.Name = "TotAnticipi"
        Me.TotAnticipi.Size = New System.Drawing.Size(229, 20)
        Me.TotAnticipi.TabIndex = 95
        Me.TotAnticipi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotAnticipi.zCaption = "anticipi selezionati    "
        Me.TotAnticipi.zDimensione = CType(2, Byte)
        Me.TotAnticipi.ZLarghezza = 0
        Me.TotAnticipi.zMaschera = "#,###,##0.00"
        Me.TotAnticipi.zNoBordo = False
        '
        'LabelScadenzeCreate
        '
        Me.LabelScadenzeCreate.AutoSize = True
        Me.LabelScadenzeCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelScadenzeCreate.Location = New System.Drawing.Point(783, 65)
        Me.LabelScadenzeCreate.Name = "LabelScadenzeCreate"
    End Sub

End Class
