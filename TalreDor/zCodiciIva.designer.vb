Partial Class zCodiciIva
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nella finestra di modifica del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCodiciIva))
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame4 = New BrariZa.Frame()
        Me.ListDitteY = New System.Windows.Forms.ListBox()
        Me.AnnoY = New BrariZa.Rt()
        Me.pImportaCodiceIva = New System.Windows.Forms.Button()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.pDuplica = New System.Windows.Forms.Button()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.Predef = New BrariZa.iDatiText()
        Me.Ventilazione = New BrariZa.iDatiText()
        Me.PercInd = New BrariZa.iDatiText()
        Me.Perc = New BrariZa.iDatiText()
        Me.CampoElenco = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.PredefPerImportXml = New BrariZa.iDatiText()
        Me.TuttiGliAnnoRighi = New BrariZa.iDatiText()
        Me.AnnoRighi = New BrariZa.Rt()
        Me.SpBollo = New BrariZa.Rt()
        Me.MarcaDaBollo = New BrariZa.iDatiText()
        Me.Refresh = New System.Windows.Forms.Button()
        Me.ApreRighi = New System.Windows.Forms.Button()
        Me.AcqVend = New BrariZa.Rt()
        Me.Bollo = New BrariZa.iDatiText()
        Me.Note = New BrariZa.iDatiText()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.ContoCostiNonDed = New BrariZa.Rt()
        Me.PercCostoNonDed = New BrariZa.iDatiText()
        Me.SplitPayCodRitA = New BrariZa.Rt()
        Me.NoSpesom = New BrariZa.iDatiText()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.GrigliaRighi_r = New BrariZa.GrigliaX()
        Me.Natura = New BrariZa.Rt()
        Me.Frame6 = New BrariZa.Frame()
        Me.Deducibile = New BrariZa.iDatiText()
        Me.Detraibile = New BrariZa.iDatiText()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.NoComunLiqIva = New BrariZa.iDatiText()
        Me.AV = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Frame9 = New BrariZa.Frame()
        Me.AnnoZ = New BrariZa.Rt()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.btnVisualizza = New System.Windows.Forms.Button()
        Me.Frame5 = New BrariZa.Frame()
        Me.PConfermaStCodiva = New BrariZa.Bottone(Me.components)
        Me.Frame2 = New BrariZa.Frame()
        Me.ImportSingoloCodice = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.pConfermaImportazione = New System.Windows.Forms.Button()
        Me.OptImportazDefinitiva = New System.Windows.Forms.RadioButton()
        Me.AdeguoCodiciIvaX = New System.Windows.Forms.CheckBox()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.OptImportazSimulata = New System.Windows.Forms.RadioButton()
        Me.ListDitteX = New System.Windows.Forms.ListBox()
        Me.LabelMultiLine4 = New BrariZa.LabelMultiLine()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PredefPerImportXmlRicevute = New BrariZa.iDatiText()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(32, 63)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(703, 76)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = CType(1, Short)
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.ListDitteY)
        Me.Frame4.Controls.Add(Me.AnnoY)
        Me.Frame4.Controls.Add(Me.pImportaCodiceIva)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(116, 5)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(559, 67)
        Me.Frame4.TabIndex = 536
        Me.Frame4.Visible = False
        Me.Frame4.zCaption = "Importa codice iva da altra ditta"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = CType(1, Short)
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'ListDitteY
        '
        Me.ListDitteY.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListDitteY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListDitteY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListDitteY.FormattingEnabled = True
        Me.ListDitteY.Location = New System.Drawing.Point(82, 14)
        Me.ListDitteY.Name = "ListDitteY"
        Me.ListDitteY.Size = New System.Drawing.Size(252, 39)
        Me.ListDitteY.TabIndex = 632
        '
        'AnnoY
        '
        Me.AnnoY.BackColor = System.Drawing.Color.Transparent
        Me.AnnoY.Location = New System.Drawing.Point(241, 4)
        Me.AnnoY.Name = "AnnoY"
        Me.AnnoY.Size = New System.Drawing.Size(364, 24)
        Me.AnnoY.TabIndex = 639
        Me.AnnoY.Value = ""
        Me.AnnoY.zAllineaDx = False
        Me.AnnoY.zCaption = "importazione collegamenti dichiarazione IVA relativa all'anno"
        Me.AnnoY.zColoreBlu = False
        Me.AnnoY.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.AnnoY.zEsceAncheSeNonEsiste = False
        Me.AnnoY.zEventoBinocolo = False
        Me.AnnoY.zINIfile = ""
        Me.AnnoY.zLunCod = 50
        Me.AnnoY.zLunLabel = 290
        Me.AnnoY.zMaiuscolo = True
        Me.AnnoY.zMaxLength = 32767
        Me.AnnoY.zNomeCampoDescr = "anno"
        Me.AnnoY.zNomeCampoDescr1 = ""
        Me.AnnoY.zNomeCampoField = ""
        Me.AnnoY.zNomeCampoIngresso = "anno"
        Me.AnnoY.zObbligatorio = True
        Me.AnnoY.zOrderBy = "anno"
        Me.AnnoY.zOrdineDescrescente = False
        Me.AnnoY.zPriorita = 0
        Me.AnnoY.zRecordSource = "select * from zanni"
        Me.AnnoY.zRsData = ""
        Me.AnnoY.zSt = Nothing
        Me.AnnoY.zTipo = GetType(Short)
        Me.AnnoY.zTitolo = "Inrerrogazione anni"
        Me.AnnoY.zToolTipDescrizione = Nothing
        Me.AnnoY.zTrePt = False
        '
        'pImportaCodiceIva
        '
        Me.pImportaCodiceIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pImportaCodiceIva.ForeColor = System.Drawing.Color.Blue
        Me.pImportaCodiceIva.Location = New System.Drawing.Point(372, 25)
        Me.pImportaCodiceIva.Name = "pImportaCodiceIva"
        Me.pImportaCodiceIva.Size = New System.Drawing.Size(116, 28)
        Me.pImportaCodiceIva.TabIndex = 633
        Me.pImportaCodiceIva.Text = "Conferma importazione"
        Me.pImportaCodiceIva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pImportaCodiceIva.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label2.Location = New System.Drawing.Point(10, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 39)
        Me.Label2.TabIndex = 634
        Me.Label2.Text = "Selezionare ditta >"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(13, 22)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 2
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(32, 147)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(703, 86)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = CType(1, Short)
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'pDuplica
        '
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDuplica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pDuplica.Location = New System.Drawing.Point(242, 50)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(145, 21)
        Me.pDuplica.TabIndex = 526
        Me.pDuplica.Text = "Duplicazione codice iva"
        Me.pDuplica.UseVisualStyleBackColor = True
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 44)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 21
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Esci
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 14)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(520, 23)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 80
        Me.Rt1.zLunLabel = 50
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(659, 595)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.PElimina.zTred = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(555, 595)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'Predef
        '
        Me.Predef.BackColor = System.Drawing.Color.Transparent
        Me.Predef.Location = New System.Drawing.Point(581, 64)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(89, 23)
        Me.Predef.TabIndex = 105
        Me.Predef.Value = ""
        Me.Predef.zAllineaDx = False
        Me.Predef.zCaption = "Predefinito"
        Me.Predef.zColoreBlu = False
        Me.Predef.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Predef.zLunLabel = 130
        Me.Predef.zMaiuscolo = False
        Me.Predef.zMaxDecimali = -1
        Me.Predef.zMaxLength = 32767
        Me.Predef.zMultiLine = False
        Me.Predef.zNomeCampoField = ""
        Me.Predef.zNumDecimali = 0
        Me.Predef.zPriorita = 0
        Me.Predef.zRsData = "TaInte"
        Me.Predef.zTipo = GetType(Boolean)
        Me.Predef.zToolTipDescrizione = Nothing
        '
        'Ventilazione
        '
        Me.Ventilazione.BackColor = System.Drawing.Color.Transparent
        Me.Ventilazione.Location = New System.Drawing.Point(12, 223)
        Me.Ventilazione.Name = "Ventilazione"
        Me.Ventilazione.Size = New System.Drawing.Size(509, 23)
        Me.Ventilazione.TabIndex = 72
        Me.Ventilazione.Value = ""
        Me.Ventilazione.zAllineaDx = False
        Me.Ventilazione.zCaption = "codice iva riservato alla registrazione acquisti per la ventilazione dei corrisp" & _
    "ettivi"
        Me.Ventilazione.zColoreBlu = False
        Me.Ventilazione.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.Ventilazione.zLunLabel = 130
        Me.Ventilazione.zMaiuscolo = False
        Me.Ventilazione.zMaxDecimali = -1
        Me.Ventilazione.zMaxLength = 32767
        Me.Ventilazione.zMultiLine = False
        Me.Ventilazione.zNomeCampoField = Nothing
        Me.Ventilazione.zNumDecimali = 2
        Me.Ventilazione.zPriorita = 0
        Me.Ventilazione.zRsData = "TaInte"
        Me.Ventilazione.zTipo = GetType(Boolean)
        Me.Ventilazione.zToolTipDescrizione = Nothing
        '
        'PercInd
        '
        Me.PercInd.AllowDrop = True
        Me.PercInd.BackColor = System.Drawing.Color.Transparent
        Me.PercInd.Location = New System.Drawing.Point(11, 142)
        Me.PercInd.Name = "PercInd"
        Me.PercInd.Size = New System.Drawing.Size(202, 23)
        Me.PercInd.TabIndex = 71
        Me.PercInd.Value = ""
        Me.PercInd.zAllineaDx = False
        Me.PercInd.zCaption = "Indetraibile (%)"
        Me.PercInd.zColoreBlu = False
        Me.PercInd.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.PercInd.zLunLabel = 130
        Me.PercInd.zMaiuscolo = False
        Me.PercInd.zMaxDecimali = -1
        Me.PercInd.zMaxLength = 32767
        Me.PercInd.zMultiLine = False
        Me.PercInd.zNomeCampoField = Nothing
        Me.PercInd.zNumDecimali = 2
        Me.PercInd.zPriorita = 0
        Me.PercInd.zRsData = "TaInte"
        Me.PercInd.zTipo = GetType(Short)
        Me.PercInd.zToolTipDescrizione = Nothing
        '
        'Perc
        '
        Me.Perc.BackColor = System.Drawing.Color.Transparent
        Me.Perc.Location = New System.Drawing.Point(11, 116)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(202, 23)
        Me.Perc.TabIndex = 70
        Me.Perc.Value = ""
        Me.Perc.zAllineaDx = False
        Me.Perc.zCaption = "Aliquota iva (%)"
        Me.Perc.zColoreBlu = False
        Me.Perc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Perc.zLunLabel = 130
        Me.Perc.zMaiuscolo = False
        Me.Perc.zMaxDecimali = -1
        Me.Perc.zMaxLength = 32767
        Me.Perc.zMultiLine = False
        Me.Perc.zNomeCampoField = Nothing
        Me.Perc.zNumDecimali = 2
        Me.Perc.zPriorita = 0
        Me.Perc.zRsData = "TaInte"
        Me.Perc.zTipo = GetType(String)
        Me.Perc.zToolTipDescrizione = Nothing
        '
        'CampoElenco
        '
        Me.CampoElenco.BackColor = System.Drawing.Color.Transparent
        Me.CampoElenco.Location = New System.Drawing.Point(165, 17)
        Me.CampoElenco.Name = "CampoElenco"
        Me.CampoElenco.Size = New System.Drawing.Size(153, 23)
        Me.CampoElenco.TabIndex = 69
        Me.CampoElenco.Value = ""
        Me.CampoElenco.Visible = False
        Me.CampoElenco.zAllineaDx = False
        Me.CampoElenco.zCaption = "Campo per elenchi fatture"
        Me.CampoElenco.zColoreBlu = False
        Me.CampoElenco.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CampoElenco.zLunLabel = 130
        Me.CampoElenco.zMaiuscolo = False
        Me.CampoElenco.zMaxDecimali = -1
        Me.CampoElenco.zMaxLength = 32767
        Me.CampoElenco.zMultiLine = False
        Me.CampoElenco.zNomeCampoField = Nothing
        Me.CampoElenco.zNumDecimali = 2
        Me.CampoElenco.zPriorita = 0
        Me.CampoElenco.zRsData = "TaInte"
        Me.CampoElenco.zTipo = GetType(String)
        Me.CampoElenco.zToolTipDescrizione = Nothing
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(11, 90)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(659, 23)
        Me.Descrizione.TabIndex = 68
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Descrizione.zLunLabel = 130
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(639, 13)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        Me.Fisso.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(11, 64)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(215, 23)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Cod.zLunLabel = 130
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(770, 653)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(766, 630)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(7, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(756, 607)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.PredefPerImportXmlRicevute)
        Me.TabDati1.Controls.Add(Me.PredefPerImportXml)
        Me.TabDati1.Controls.Add(Me.TuttiGliAnnoRighi)
        Me.TabDati1.Controls.Add(Me.AnnoRighi)
        Me.TabDati1.Controls.Add(Me.SpBollo)
        Me.TabDati1.Controls.Add(Me.MarcaDaBollo)
        Me.TabDati1.Controls.Add(Me.Refresh)
        Me.TabDati1.Controls.Add(Me.ApreRighi)
        Me.TabDati1.Controls.Add(Me.AcqVend)
        Me.TabDati1.Controls.Add(Me.Bollo)
        Me.TabDati1.Controls.Add(Me.Note)
        Me.TabDati1.Controls.Add(Me.LabelMultiLine3)
        Me.TabDati1.Controls.Add(Me.ContoCostiNonDed)
        Me.TabDati1.Controls.Add(Me.PercCostoNonDed)
        Me.TabDati1.Controls.Add(Me.SplitPayCodRitA)
        Me.TabDati1.Controls.Add(Me.NoSpesom)
        Me.TabDati1.Controls.Add(Me.LabelMultiLine2)
        Me.TabDati1.Controls.Add(Me.GrigliaRighi_r)
        Me.TabDati1.Controls.Add(Me.Natura)
        Me.TabDati1.Controls.Add(Me.Frame6)
        Me.TabDati1.Controls.Add(Me.PercInd)
        Me.TabDati1.Controls.Add(Me.NoComunLiqIva)
        Me.TabDati1.Controls.Add(Me.AV)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Predef)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Ventilazione)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.Perc)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(752, 584)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'PredefPerImportXml
        '
        Me.PredefPerImportXml.BackColor = System.Drawing.Color.Transparent
        Me.PredefPerImportXml.Location = New System.Drawing.Point(12, 387)
        Me.PredefPerImportXml.Name = "PredefPerImportXml"
        Me.PredefPerImportXml.Size = New System.Drawing.Size(457, 21)
        Me.PredefPerImportXml.TabIndex = 723
        Me.PredefPerImportXml.Value = ""
        Me.PredefPerImportXml.zAllineaDx = False
        Me.PredefPerImportXml.zCaption = "Importaz fatture xml emesse: Codice iva predefinito per fatture di nuovi soggett" & _
    "i"
        Me.PredefPerImportXml.zColoreBlu = False
        Me.PredefPerImportXml.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.PredefPerImportXml.zLunLabel = 130
        Me.PredefPerImportXml.zMaiuscolo = False
        Me.PredefPerImportXml.zMaxDecimali = -1
        Me.PredefPerImportXml.zMaxLength = 32767
        Me.PredefPerImportXml.zMultiLine = False
        Me.PredefPerImportXml.zNomeCampoField = Nothing
        Me.PredefPerImportXml.zNumDecimali = 2
        Me.PredefPerImportXml.zPriorita = 0
        Me.PredefPerImportXml.zRsData = "TaInte"
        Me.PredefPerImportXml.zTipo = GetType(Boolean)
        Me.PredefPerImportXml.zToolTipDescrizione = Nothing
        '
        'TuttiGliAnnoRighi
        '
        Me.TuttiGliAnnoRighi.BackColor = System.Drawing.Color.Transparent
        Me.TuttiGliAnnoRighi.Location = New System.Drawing.Point(450, 500)
        Me.TuttiGliAnnoRighi.Name = "TuttiGliAnnoRighi"
        Me.TuttiGliAnnoRighi.Size = New System.Drawing.Size(64, 18)
        Me.TuttiGliAnnoRighi.TabIndex = 722
        Me.TuttiGliAnnoRighi.Value = ""
        Me.TuttiGliAnnoRighi.zAllineaDx = False
        Me.TuttiGliAnnoRighi.zCaption = "tutti gli anni"
        Me.TuttiGliAnnoRighi.zColoreBlu = False
        Me.TuttiGliAnnoRighi.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TuttiGliAnnoRighi.zLunLabel = 130
        Me.TuttiGliAnnoRighi.zMaiuscolo = False
        Me.TuttiGliAnnoRighi.zMaxDecimali = -1
        Me.TuttiGliAnnoRighi.zMaxLength = 32767
        Me.TuttiGliAnnoRighi.zMultiLine = False
        Me.TuttiGliAnnoRighi.zNomeCampoField = Nothing
        Me.TuttiGliAnnoRighi.zNumDecimali = 2
        Me.TuttiGliAnnoRighi.zPriorita = 0
        Me.TuttiGliAnnoRighi.zRsData = ""
        Me.TuttiGliAnnoRighi.zTipo = GetType(Boolean)
        Me.TuttiGliAnnoRighi.zToolTipDescrizione = Nothing
        '
        'AnnoRighi
        '
        Me.AnnoRighi.BackColor = System.Drawing.Color.Transparent
        Me.AnnoRighi.Location = New System.Drawing.Point(448, 448)
        Me.AnnoRighi.Name = "AnnoRighi"
        Me.AnnoRighi.Size = New System.Drawing.Size(67, 24)
        Me.AnnoRighi.TabIndex = 721
        Me.AnnoRighi.Value = ""
        Me.AnnoRighi.zAllineaDx = False
        Me.AnnoRighi.zCaption = "AnnoRighi"
        Me.AnnoRighi.zColoreBlu = False
        Me.AnnoRighi.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AnnoRighi.zEsceAncheSeNonEsiste = False
        Me.AnnoRighi.zEventoBinocolo = False
        Me.AnnoRighi.zINIfile = ""
        Me.AnnoRighi.zLunCod = 40
        Me.AnnoRighi.zLunLabel = 0
        Me.AnnoRighi.zMaiuscolo = True
        Me.AnnoRighi.zMaxLength = 32767
        Me.AnnoRighi.zNomeCampoDescr = "anno"
        Me.AnnoRighi.zNomeCampoDescr1 = ""
        Me.AnnoRighi.zNomeCampoField = ""
        Me.AnnoRighi.zNomeCampoIngresso = "anno"
        Me.AnnoRighi.zObbligatorio = True
        Me.AnnoRighi.zOrderBy = "anno"
        Me.AnnoRighi.zOrdineDescrescente = False
        Me.AnnoRighi.zPriorita = 0
        Me.AnnoRighi.zRecordSource = "select * from zanni"
        Me.AnnoRighi.zRsData = ""
        Me.AnnoRighi.zSt = Nothing
        Me.AnnoRighi.zTipo = GetType(Short)
        Me.AnnoRighi.zTitolo = "Inrerrogazione anni"
        Me.AnnoRighi.zToolTipDescrizione = Nothing
        Me.AnnoRighi.zTrePt = False
        '
        'SpBollo
        '
        Me.SpBollo.BackColor = System.Drawing.Color.Transparent
        Me.SpBollo.Location = New System.Drawing.Point(327, 361)
        Me.SpBollo.Name = "SpBollo"
        Me.SpBollo.Size = New System.Drawing.Size(598, 20)
        Me.SpBollo.TabIndex = 720
        Me.SpBollo.Value = ""
        Me.SpBollo.zAllineaDx = False
        Me.SpBollo.zCaption = "Codice prodotto per bollo automatico"
        Me.SpBollo.zColoreBlu = False
        Me.SpBollo.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.SpBollo.zEsceAncheSeNonEsiste = False
        Me.SpBollo.zEventoBinocolo = False
        Me.SpBollo.zINIfile = ""
        Me.SpBollo.zLunCod = 80
        Me.SpBollo.zLunLabel = 180
        Me.SpBollo.zMaiuscolo = True
        Me.SpBollo.zMaxLength = 32767
        Me.SpBollo.zNomeCampoDescr = "Descrizione"
        Me.SpBollo.zNomeCampoDescr1 = ""
        Me.SpBollo.zNomeCampoField = ""
        Me.SpBollo.zNomeCampoIngresso = "Cod"
        Me.SpBollo.zObbligatorio = False
        Me.SpBollo.zOrderBy = ""
        Me.SpBollo.zOrdineDescrescente = False
        Me.SpBollo.zPriorita = 0
        Me.SpBollo.zRecordSource = "Select * from zCodiciRiga"
        Me.SpBollo.zRsData = "TaInte"
        Me.SpBollo.zSt = Nothing
        Me.SpBollo.zTipo = GetType(String)
        Me.SpBollo.zTitolo = "Anagrafica prodotti"
        Me.SpBollo.zToolTipDescrizione = Nothing
        Me.SpBollo.zTrePt = False
        '
        'MarcaDaBollo
        '
        Me.MarcaDaBollo.BackColor = System.Drawing.Color.Transparent
        Me.MarcaDaBollo.Location = New System.Drawing.Point(12, 366)
        Me.MarcaDaBollo.Name = "MarcaDaBollo"
        Me.MarcaDaBollo.Size = New System.Drawing.Size(318, 21)
        Me.MarcaDaBollo.TabIndex = 543
        Me.MarcaDaBollo.Value = ""
        Me.MarcaDaBollo.zAllineaDx = False
        Me.MarcaDaBollo.zCaption = "Marca da Bollo (bollo in emissione fattura se >77,47€)"
        Me.MarcaDaBollo.zColoreBlu = False
        Me.MarcaDaBollo.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.MarcaDaBollo.zLunLabel = 130
        Me.MarcaDaBollo.zMaiuscolo = False
        Me.MarcaDaBollo.zMaxDecimali = -1
        Me.MarcaDaBollo.zMaxLength = 32767
        Me.MarcaDaBollo.zMultiLine = False
        Me.MarcaDaBollo.zNomeCampoField = Nothing
        Me.MarcaDaBollo.zNumDecimali = 2
        Me.MarcaDaBollo.zPriorita = 0
        Me.MarcaDaBollo.zRsData = "TaInte"
        Me.MarcaDaBollo.zTipo = GetType(Boolean)
        Me.MarcaDaBollo.zToolTipDescrizione = Nothing
        '
        'Refresh
        '
        Me.Refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Refresh.Location = New System.Drawing.Point(447, 478)
        Me.Refresh.Name = "Refresh"
        Me.Refresh.Size = New System.Drawing.Size(65, 20)
        Me.Refresh.TabIndex = 542
        Me.Refresh.Text = "refresh"
        Me.Refresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Refresh.UseVisualStyleBackColor = True
        '
        'ApreRighi
        '
        Me.ApreRighi.Location = New System.Drawing.Point(450, 524)
        Me.ApreRighi.Name = "ApreRighi"
        Me.ApreRighi.Size = New System.Drawing.Size(87, 52)
        Me.ApreRighi.TabIndex = 541
        Me.ApreRighi.Text = "Modifica collegamenti dich. IVA"
        Me.ApreRighi.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ApreRighi.UseVisualStyleBackColor = True
        '
        'AcqVend
        '
        Me.AcqVend.BackColor = System.Drawing.Color.Transparent
        Me.AcqVend.Location = New System.Drawing.Point(234, 64)
        Me.AcqVend.Name = "AcqVend"
        Me.AcqVend.Size = New System.Drawing.Size(250, 23)
        Me.AcqVend.TabIndex = 540
        Me.AcqVend.Value = ""
        Me.AcqVend.zAllineaDx = False
        Me.AcqVend.zCaption = ""
        Me.AcqVend.zColoreBlu = False
        Me.AcqVend.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AcqVend.zEsceAncheSeNonEsiste = False
        Me.AcqVend.zEventoBinocolo = False
        Me.AcqVend.zINIfile = ""
        Me.AcqVend.zLunCod = 20
        Me.AcqVend.zLunLabel = 0
        Me.AcqVend.zMaiuscolo = True
        Me.AcqVend.zMaxLength = 32767
        Me.AcqVend.zNomeCampoDescr = "Descrizione"
        Me.AcqVend.zNomeCampoDescr1 = ""
        Me.AcqVend.zNomeCampoField = ""
        Me.AcqVend.zNomeCampoIngresso = "Cod"
        Me.AcqVend.zObbligatorio = False
        Me.AcqVend.zOrderBy = "Cod"
        Me.AcqVend.zOrdineDescrescente = False
        Me.AcqVend.zPriorita = 0
        Me.AcqVend.zRecordSource = "select cod,descrizione,id from acqvend"
        Me.AcqVend.zRsData = "TaInte"
        Me.AcqVend.zSt = Nothing
        Me.AcqVend.zTipo = GetType(String)
        Me.AcqVend.zTitolo = "Ricerca Ritenute"
        Me.AcqVend.zToolTipDescrizione = Nothing
        Me.AcqVend.zTrePt = False
        '
        'Bollo
        '
        Me.Bollo.BackColor = System.Drawing.Color.Transparent
        Me.Bollo.Location = New System.Drawing.Point(12, 349)
        Me.Bollo.Name = "Bollo"
        Me.Bollo.Size = New System.Drawing.Size(309, 21)
        Me.Bollo.TabIndex = 539
        Me.Bollo.Value = ""
        Me.Bollo.zAllineaDx = False
        Me.Bollo.zCaption = "Bollo virtuale (bollo in emissione fattura se >77,47€)"
        Me.Bollo.zColoreBlu = False
        Me.Bollo.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.Bollo.zLunLabel = 130
        Me.Bollo.zMaiuscolo = False
        Me.Bollo.zMaxDecimali = -1
        Me.Bollo.zMaxLength = 32767
        Me.Bollo.zMultiLine = False
        Me.Bollo.zNomeCampoField = Nothing
        Me.Bollo.zNumDecimali = 2
        Me.Bollo.zPriorita = 0
        Me.Bollo.zRsData = "TaInte"
        Me.Bollo.zTipo = GetType(Boolean)
        Me.Bollo.zToolTipDescrizione = Nothing
        '
        'Note
        '
        Me.Note.BackColor = System.Drawing.Color.Transparent
        Me.Note.Location = New System.Drawing.Point(219, 116)
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(468, 58)
        Me.Note.TabIndex = 538
        Me.Note.Value = ""
        Me.Note.zAllineaDx = False
        Me.Note.zCaption = "note"
        Me.Note.zColoreBlu = False
        Me.Note.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.Note.zLunLabel = 25
        Me.Note.zMaiuscolo = False
        Me.Note.zMaxDecimali = -1
        Me.Note.zMaxLength = 32767
        Me.Note.zMultiLine = True
        Me.Note.zNomeCampoField = Nothing
        Me.Note.zNumDecimali = 2
        Me.Note.zPriorita = 0
        Me.Note.zRsData = "TaInte"
        Me.Note.zTipo = GetType(String)
        Me.Note.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(450, 315)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(292, 33)
        Me.LabelMultiLine3.TabIndex = 537
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelMultiLine3.zText = "% non ded. e conto costi non ded: impostazioni obsolete che ora si devono impostare" & _
    " sul piano dei conti"
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ContoCostiNonDed
        '
        Me.ContoCostiNonDed.BackColor = System.Drawing.Color.Transparent
        Me.ContoCostiNonDed.Location = New System.Drawing.Point(139, 311)
        Me.ContoCostiNonDed.Name = "ContoCostiNonDed"
        Me.ContoCostiNonDed.Size = New System.Drawing.Size(330, 34)
        Me.ContoCostiNonDed.TabIndex = 92
        Me.ContoCostiNonDed.Value = ""
        Me.ContoCostiNonDed.zAllineaDx = False
        Me.ContoCostiNonDed.zCaption = "Conto 'Costi non deducibili'"
        Me.ContoCostiNonDed.zColoreBlu = False
        Me.ContoCostiNonDed.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ContoCostiNonDed.zEsceAncheSeNonEsiste = False
        Me.ContoCostiNonDed.zEventoBinocolo = True
        Me.ContoCostiNonDed.zINIfile = ""
        Me.ContoCostiNonDed.zLunCod = 60
        Me.ContoCostiNonDed.zLunLabel = 80
        Me.ContoCostiNonDed.zMaiuscolo = True
        Me.ContoCostiNonDed.zMaxLength = 32767
        Me.ContoCostiNonDed.zNomeCampoDescr = "Descrizione1"
        Me.ContoCostiNonDed.zNomeCampoDescr1 = ""
        Me.ContoCostiNonDed.zNomeCampoField = ""
        Me.ContoCostiNonDed.zNomeCampoIngresso = "cod"
        Me.ContoCostiNonDed.zObbligatorio = False
        Me.ContoCostiNonDed.zOrderBy = "cod"
        Me.ContoCostiNonDed.zOrdineDescrescente = False
        Me.ContoCostiNonDed.zPriorita = 0
        Me.ContoCostiNonDed.zRecordSource = "Select * from ZConti where cfp='P' and ContoRiepCF='P'"
        Me.ContoCostiNonDed.zRsData = "TaInte"
        Me.ContoCostiNonDed.zSt = Nothing
        Me.ContoCostiNonDed.zTipo = GetType(String)
        Me.ContoCostiNonDed.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoCostiNonDed.zToolTipDescrizione = Nothing
        Me.ContoCostiNonDed.zTrePt = True
        '
        'PercCostoNonDed
        '
        Me.PercCostoNonDed.AllowDrop = True
        Me.PercCostoNonDed.BackColor = System.Drawing.Color.Transparent
        Me.PercCostoNonDed.Location = New System.Drawing.Point(12, 311)
        Me.PercCostoNonDed.Name = "PercCostoNonDed"
        Me.PercCostoNonDed.Size = New System.Drawing.Size(125, 27)
        Me.PercCostoNonDed.TabIndex = 72
        Me.PercCostoNonDed.Value = ""
        Me.PercCostoNonDed.zAllineaDx = False
        Me.PercCostoNonDed.zCaption = "% non deducibile del costo"
        Me.PercCostoNonDed.zColoreBlu = False
        Me.PercCostoNonDed.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PercCostoNonDed.zLunLabel = 90
        Me.PercCostoNonDed.zMaiuscolo = False
        Me.PercCostoNonDed.zMaxDecimali = -1
        Me.PercCostoNonDed.zMaxLength = 32767
        Me.PercCostoNonDed.zMultiLine = False
        Me.PercCostoNonDed.zNomeCampoField = Nothing
        Me.PercCostoNonDed.zNumDecimali = 2
        Me.PercCostoNonDed.zPriorita = 0
        Me.PercCostoNonDed.zRsData = "TaInte"
        Me.PercCostoNonDed.zTipo = GetType(Short)
        Me.PercCostoNonDed.zToolTipDescrizione = Nothing
        '
        'SplitPayCodRitA
        '
        Me.SplitPayCodRitA.BackColor = System.Drawing.Color.Transparent
        Me.SplitPayCodRitA.Location = New System.Drawing.Point(11, 285)
        Me.SplitPayCodRitA.Name = "SplitPayCodRitA"
        Me.SplitPayCodRitA.Size = New System.Drawing.Size(668, 24)
        Me.SplitPayCodRitA.TabIndex = 114
        Me.SplitPayCodRitA.Value = ""
        Me.SplitPayCodRitA.zAllineaDx = False
        Me.SplitPayCodRitA.zCaption = "Split Payment:  codice ritenuta per dedurre l'IVA dal debito cliente "
        Me.SplitPayCodRitA.zColoreBlu = False
        Me.SplitPayCodRitA.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.SplitPayCodRitA.zEsceAncheSeNonEsiste = False
        Me.SplitPayCodRitA.zEventoBinocolo = False
        Me.SplitPayCodRitA.zINIfile = ""
        Me.SplitPayCodRitA.zLunCod = 35
        Me.SplitPayCodRitA.zLunLabel = 360
        Me.SplitPayCodRitA.zMaiuscolo = True
        Me.SplitPayCodRitA.zMaxLength = 32767
        Me.SplitPayCodRitA.zNomeCampoDescr = "Descrizione"
        Me.SplitPayCodRitA.zNomeCampoDescr1 = ""
        Me.SplitPayCodRitA.zNomeCampoField = ""
        Me.SplitPayCodRitA.zNomeCampoIngresso = "Cod"
        Me.SplitPayCodRitA.zObbligatorio = False
        Me.SplitPayCodRitA.zOrderBy = "Cod"
        Me.SplitPayCodRitA.zOrdineDescrescente = False
        Me.SplitPayCodRitA.zPriorita = 0
        Me.SplitPayCodRitA.zRecordSource = "select * from zritenute where SplitPay=true"
        Me.SplitPayCodRitA.zRsData = "TaInte"
        Me.SplitPayCodRitA.zSt = Nothing
        Me.SplitPayCodRitA.zTipo = GetType(String)
        Me.SplitPayCodRitA.zTitolo = "Ricerca Ritenute"
        Me.SplitPayCodRitA.zToolTipDescrizione = Nothing
        Me.SplitPayCodRitA.zTrePt = False
        '
        'NoSpesom
        '
        Me.NoSpesom.BackColor = System.Drawing.Color.Transparent
        Me.NoSpesom.Location = New System.Drawing.Point(12, 263)
        Me.NoSpesom.Name = "NoSpesom"
        Me.NoSpesom.Size = New System.Drawing.Size(436, 23)
        Me.NoSpesom.TabIndex = 109
        Me.NoSpesom.Value = ""
        Me.NoSpesom.zAllineaDx = False
        Me.NoSpesom.zCaption = "Escludo questo codice iva  dalla trasmissione fatture ed 'esterometro'"
        Me.NoSpesom.zColoreBlu = False
        Me.NoSpesom.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.NoSpesom.zLunLabel = 130
        Me.NoSpesom.zMaiuscolo = False
        Me.NoSpesom.zMaxDecimali = -1
        Me.NoSpesom.zMaxLength = 32767
        Me.NoSpesom.zMultiLine = False
        Me.NoSpesom.zNomeCampoField = Nothing
        Me.NoSpesom.zNumDecimali = 2
        Me.NoSpesom.zPriorita = 0
        Me.NoSpesom.zRsData = "TaInte"
        Me.NoSpesom.zTipo = GetType(Boolean)
        Me.NoSpesom.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(581, 213)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(183, 58)
        Me.LabelMultiLine2.TabIndex = 536
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.LabelMultiLine2.zText = "Per fattura elettronica obbligatorio valorizzare il campo 'Natura' quando la perce" & _
    "ntuale iva è uguale a zero"
        Me.LabelMultiLine2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'GrigliaRighi_r
        '
        Me.GrigliaRighi_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighi_r.Location = New System.Drawing.Point(30, 431)
        Me.GrigliaRighi_r.Name = "GrigliaRighi_r"
        Me.GrigliaRighi_r.Size = New System.Drawing.Size(418, 148)
        Me.GrigliaRighi_r.TabIndex = 328
        Me.GrigliaRighi_r.zAbilitaCerca = True
        Me.GrigliaRighi_r.zAbilitaFiltra = False
        Me.GrigliaRighi_r.zAdattaColonneAlTitolo = False
        Me.GrigliaRighi_r.zAlternateColor = False
        Me.GrigliaRighi_r.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighi_r.zCaption = "collegamenti per dichiarazione IVA annuale"
        Me.GrigliaRighi_r.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRighi_r.zFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighi_r.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighi_r.zNomeCampoIngresso = Nothing
        Me.GrigliaRighi_r.ZOrderBy = Nothing
        Me.GrigliaRighi_r.zOrdineDescrescente = False
        Me.GrigliaRighi_r.ZRecordSource = Nothing
        Me.GrigliaRighi_r.zSelezBluConAspRiga = True
        Me.GrigliaRighi_r.zSpessoreBordo = 0
        Me.GrigliaRighi_r.ZTabTemp = ""
        Me.GrigliaRighi_r.zTred = False
        Me.GrigliaRighi_r.zValoreIniziale = Nothing
        '
        'Natura
        '
        Me.Natura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Natura.Location = New System.Drawing.Point(12, 181)
        Me.Natura.Name = "Natura"
        Me.Natura.Size = New System.Drawing.Size(728, 23)
        Me.Natura.TabIndex = 111
        Me.Natura.Value = ""
        Me.Natura.zAllineaDx = False
        Me.Natura.zCaption = "Natura"
        Me.Natura.zColoreBlu = False
        Me.Natura.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Natura.zEsceAncheSeNonEsiste = False
        Me.Natura.zEventoBinocolo = False
        Me.Natura.zINIfile = ""
        Me.Natura.zLunCod = 40
        Me.Natura.zLunLabel = 50
        Me.Natura.zMaiuscolo = True
        Me.Natura.zMaxLength = 32767
        Me.Natura.zNomeCampoDescr = "Descrizione"
        Me.Natura.zNomeCampoDescr1 = ""
        Me.Natura.zNomeCampoField = ""
        Me.Natura.zNomeCampoIngresso = "cod"
        Me.Natura.zObbligatorio = False
        Me.Natura.zOrderBy = "cod"
        Me.Natura.zOrdineDescrescente = False
        Me.Natura.zPriorita = 0
        Me.Natura.zRecordSource = "Select * from zNatura"
        Me.Natura.zRsData = "TaInte"
        Me.Natura.zSt = Nothing
        Me.Natura.zTipo = GetType(String)
        Me.Natura.zTitolo = "Ricerca"
        Me.Natura.zToolTipDescrizione = Nothing
        Me.Natura.zTrePt = False
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.CampoElenco)
        Me.Frame6.Controls.Add(Me.Deducibile)
        Me.Frame6.Controls.Add(Me.Detraibile)
        Me.Frame6.Controls.Add(Me.LabelMultiLine1)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(308, 13)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(324, 46)
        Me.Frame6.TabIndex = 116
        Me.Frame6.Visible = False
        Me.Frame6.zCaption = "dati obsoleti per trasmisisone fatture"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Black
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = CType(1, Short)
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'Deducibile
        '
        Me.Deducibile.BackColor = System.Drawing.Color.Transparent
        Me.Deducibile.Location = New System.Drawing.Point(3, 25)
        Me.Deducibile.Name = "Deducibile"
        Me.Deducibile.Size = New System.Drawing.Size(102, 20)
        Me.Deducibile.TabIndex = 113
        Me.Deducibile.Value = ""
        Me.Deducibile.zAllineaDx = False
        Me.Deducibile.zCaption = "Deducibile"
        Me.Deducibile.zColoreBlu = False
        Me.Deducibile.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Deducibile.zLunLabel = 130
        Me.Deducibile.zMaiuscolo = False
        Me.Deducibile.zMaxDecimali = -1
        Me.Deducibile.zMaxLength = 32767
        Me.Deducibile.zMultiLine = False
        Me.Deducibile.zNomeCampoField = ""
        Me.Deducibile.zNumDecimali = 0
        Me.Deducibile.zPriorita = 0
        Me.Deducibile.zRsData = "TaInte"
        Me.Deducibile.zTipo = GetType(Boolean)
        Me.Deducibile.zToolTipDescrizione = Nothing
        '
        'Detraibile
        '
        Me.Detraibile.BackColor = System.Drawing.Color.Transparent
        Me.Detraibile.Location = New System.Drawing.Point(3, 11)
        Me.Detraibile.Name = "Detraibile"
        Me.Detraibile.Size = New System.Drawing.Size(115, 20)
        Me.Detraibile.TabIndex = 112
        Me.Detraibile.Value = ""
        Me.Detraibile.zAllineaDx = False
        Me.Detraibile.zCaption = "Detraibile (%)"
        Me.Detraibile.zColoreBlu = False
        Me.Detraibile.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Detraibile.zLunLabel = 70
        Me.Detraibile.zMaiuscolo = False
        Me.Detraibile.zMaxDecimali = -1
        Me.Detraibile.zMaxLength = 32767
        Me.Detraibile.zMultiLine = False
        Me.Detraibile.zNomeCampoField = Nothing
        Me.Detraibile.zNumDecimali = 2
        Me.Detraibile.zPriorita = 0
        Me.Detraibile.zRsData = "TaInte"
        Me.Detraibile.zTipo = GetType(String)
        Me.Detraibile.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(124, 11)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(167, 24)
        Me.LabelMultiLine1.TabIndex = 537
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NoComunLiqIva
        '
        Me.NoComunLiqIva.BackColor = System.Drawing.Color.Transparent
        Me.NoComunLiqIva.Location = New System.Drawing.Point(12, 203)
        Me.NoComunLiqIva.Name = "NoComunLiqIva"
        Me.NoComunLiqIva.Size = New System.Drawing.Size(563, 23)
        Me.NoComunLiqIva.TabIndex = 113
        Me.NoComunLiqIva.Value = ""
        Me.NoComunLiqIva.zAllineaDx = False
        Me.NoComunLiqIva.zCaption = "Codice iva da escludere da LiPe (comunicaz.liquidazioni iva) e dichiarazione iva " & _
    "annuale"
        Me.NoComunLiqIva.zColoreBlu = False
        Me.NoComunLiqIva.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.NoComunLiqIva.zLunLabel = 130
        Me.NoComunLiqIva.zMaiuscolo = False
        Me.NoComunLiqIva.zMaxDecimali = -1
        Me.NoComunLiqIva.zMaxLength = 32767
        Me.NoComunLiqIva.zMultiLine = False
        Me.NoComunLiqIva.zNomeCampoField = Nothing
        Me.NoComunLiqIva.zNumDecimali = 2
        Me.NoComunLiqIva.zPriorita = 0
        Me.NoComunLiqIva.zRsData = "TaInte"
        Me.NoComunLiqIva.zTipo = GetType(Boolean)
        Me.NoComunLiqIva.zToolTipDescrizione = Nothing
        '
        'AV
        '
        Me.AV.BackColor = System.Drawing.Color.Transparent
        Me.AV.Location = New System.Drawing.Point(12, 242)
        Me.AV.Name = "AV"
        Me.AV.Size = New System.Drawing.Size(620, 23)
        Me.AV.TabIndex = 110
        Me.AV.Value = ""
        Me.AV.zAllineaDx = False
        Me.AV.zCaption = "codice iva riservato alle Agenzie di Viaggio per registrazioni di costi e ricavi 74" & _
    " ter"
        Me.AV.zColoreBlu = False
        Me.AV.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.AV.zLunLabel = 130
        Me.AV.zMaiuscolo = False
        Me.AV.zMaxDecimali = -1
        Me.AV.zMaxLength = 32767
        Me.AV.zMultiLine = False
        Me.AV.zNomeCampoField = Nothing
        Me.AV.zNumDecimali = 2
        Me.AV.zPriorita = 0
        Me.AV.zRsData = "TaInte"
        Me.AV.zTipo = GetType(Boolean)
        Me.AV.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(21, 13)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 107
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp2.zFileDaAprire = "zCodiciIva-McHelp.html#Dati"
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.Frame9)
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(766, 630)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/apri"
        Me.TabNuovoApri.zVisible = True
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.AnnoZ)
        Me.Frame9.Controls.Add(Me.pStampa)
        Me.Frame9.Controls.Add(Me.btnVisualizza)
        Me.Frame9.Controls.Add(Me.Frame5)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.Location = New System.Drawing.Point(32, 250)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(703, 70)
        Me.Frame9.TabIndex = 535
        Me.Frame9.zCaption = ""
        Me.Frame9.zColore = System.Drawing.Color.Transparent
        Me.Frame9.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame9.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.zSpessoreBordo = CType(1, Short)
        Me.Frame9.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame9.zTred = False
        '
        'AnnoZ
        '
        Me.AnnoZ.BackColor = System.Drawing.Color.Transparent
        Me.AnnoZ.Location = New System.Drawing.Point(366, 26)
        Me.AnnoZ.Name = "AnnoZ"
        Me.AnnoZ.Size = New System.Drawing.Size(75, 24)
        Me.AnnoZ.TabIndex = 640
        Me.AnnoZ.Value = ""
        Me.AnnoZ.zAllineaDx = False
        Me.AnnoZ.zCaption = "AnnoZ"
        Me.AnnoZ.zColoreBlu = False
        Me.AnnoZ.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.AnnoZ.zEsceAncheSeNonEsiste = False
        Me.AnnoZ.zEventoBinocolo = False
        Me.AnnoZ.zINIfile = ""
        Me.AnnoZ.zLunCod = 50
        Me.AnnoZ.zLunLabel = 0
        Me.AnnoZ.zMaiuscolo = True
        Me.AnnoZ.zMaxLength = 32767
        Me.AnnoZ.zNomeCampoDescr = "anno"
        Me.AnnoZ.zNomeCampoDescr1 = ""
        Me.AnnoZ.zNomeCampoField = ""
        Me.AnnoZ.zNomeCampoIngresso = "anno"
        Me.AnnoZ.zObbligatorio = True
        Me.AnnoZ.zOrderBy = "anno"
        Me.AnnoZ.zOrdineDescrescente = False
        Me.AnnoZ.zPriorita = 0
        Me.AnnoZ.zRecordSource = "select * from zanni"
        Me.AnnoZ.zRsData = ""
        Me.AnnoZ.zSt = Nothing
        Me.AnnoZ.zTipo = GetType(Short)
        Me.AnnoZ.zTitolo = "Inrerrogazione anni"
        Me.AnnoZ.zToolTipDescrizione = Nothing
        Me.AnnoZ.zTrePt = False
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(13, 19)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(250, 34)
        Me.pStampa.TabIndex = 525
        Me.pStampa.Text = "Stampa codici iva"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizza.ForeColor = System.Drawing.Color.Blue
        Me.btnVisualizza.Location = New System.Drawing.Point(357, 21)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(339, 34)
        Me.btnVisualizza.TabIndex = 530
        Me.btnVisualizza.Text = "Stampa collegamenti per dichiarazione IVA"
        Me.btnVisualizza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVisualizza.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.PConfermaStCodiva)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(639, 8)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(60, 37)
        Me.Frame5.TabIndex = 58
        Me.Frame5.Visible = False
        Me.Frame5.zCaption = "Stampa elenco codici iva"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Black
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = CType(1, Short)
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'PConfermaStCodiva
        '
        Me.PConfermaStCodiva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaStCodiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaStCodiva.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaStCodiva.Image = CType(resources.GetObject("PConfermaStCodiva.Image"), System.Drawing.Image)
        Me.PConfermaStCodiva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaStCodiva.Location = New System.Drawing.Point(3, 13)
        Me.PConfermaStCodiva.Name = "PConfermaStCodiva"
        Me.PConfermaStCodiva.Size = New System.Drawing.Size(60, 33)
        Me.PConfermaStCodiva.TabIndex = 65
        Me.PConfermaStCodiva.Text = "Stampa elenco codici iva"
        Me.PConfermaStCodiva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaStCodiva.UseVisualStyleBackColor = True
        Me.PConfermaStCodiva.zTipo = BrariZa.Bottone.TipiBottone.StampaElenco
        Me.PConfermaStCodiva.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.ImportSingoloCodice)
        Me.Frame2.Controls.Add(Me.AnnoX)
        Me.Frame2.Controls.Add(Me.pConfermaImportazione)
        Me.Frame2.Controls.Add(Me.OptImportazDefinitiva)
        Me.Frame2.Controls.Add(Me.AdeguoCodiciIvaX)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.OptImportazSimulata)
        Me.Frame2.Controls.Add(Me.ListDitteX)
        Me.Frame2.Controls.Add(Me.LabelMultiLine4)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(32, 369)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(703, 244)
        Me.Frame2.TabIndex = 534
        Me.Frame2.zCaption = "Importazione da altra ditta codici iva e collegamenti dichiarazione IVA"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = CType(1, Short)
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'ImportSingoloCodice
        '
        Me.ImportSingoloCodice.BackColor = System.Drawing.Color.Transparent
        Me.ImportSingoloCodice.Location = New System.Drawing.Point(537, 132)
        Me.ImportSingoloCodice.Name = "ImportSingoloCodice"
        Me.ImportSingoloCodice.Size = New System.Drawing.Size(111, 18)
        Me.ImportSingoloCodice.TabIndex = 640
        Me.ImportSingoloCodice.Value = ""
        Me.ImportSingoloCodice.zAllineaDx = False
        Me.ImportSingoloCodice.zCaption = "singolo codice"
        Me.ImportSingoloCodice.zColoreBlu = False
        Me.ImportSingoloCodice.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ImportSingoloCodice.zLunLabel = 70
        Me.ImportSingoloCodice.zMaiuscolo = True
        Me.ImportSingoloCodice.zMaxDecimali = -1
        Me.ImportSingoloCodice.zMaxLength = 32767
        Me.ImportSingoloCodice.zMultiLine = False
        Me.ImportSingoloCodice.zNomeCampoField = ""
        Me.ImportSingoloCodice.zNumDecimali = 0
        Me.ImportSingoloCodice.zPriorita = 0
        Me.ImportSingoloCodice.zRsData = ""
        Me.ImportSingoloCodice.zTipo = GetType(String)
        Me.ImportSingoloCodice.zToolTipDescrizione = Nothing
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(26, 140)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(364, 24)
        Me.AnnoX.TabIndex = 639
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Importazione collegamenti dichiarazione IVA relativa all'anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.MaxMedio
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 290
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
        'pConfermaImportazione
        '
        Me.pConfermaImportazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaImportazione.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaImportazione.Location = New System.Drawing.Point(520, 190)
        Me.pConfermaImportazione.Name = "pConfermaImportazione"
        Me.pConfermaImportazione.Size = New System.Drawing.Size(163, 40)
        Me.pConfermaImportazione.TabIndex = 633
        Me.pConfermaImportazione.Text = "Conferma importazione"
        Me.pConfermaImportazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaImportazione.UseVisualStyleBackColor = True
        '
        'OptImportazDefinitiva
        '
        Me.OptImportazDefinitiva.AutoSize = True
        Me.OptImportazDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImportazDefinitiva.Location = New System.Drawing.Point(537, 167)
        Me.OptImportazDefinitiva.Name = "OptImportazDefinitiva"
        Me.OptImportazDefinitiva.Size = New System.Drawing.Size(129, 17)
        Me.OptImportazDefinitiva.TabIndex = 636
        Me.OptImportazDefinitiva.Text = "importazione definitiva"
        Me.OptImportazDefinitiva.UseVisualStyleBackColor = True
        '
        'AdeguoCodiciIvaX
        '
        Me.AdeguoCodiciIvaX.Checked = True
        Me.AdeguoCodiciIvaX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AdeguoCodiciIvaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdeguoCodiciIvaX.Location = New System.Drawing.Point(426, 168)
        Me.AdeguoCodiciIvaX.Name = "AdeguoCodiciIvaX"
        Me.AdeguoCodiciIvaX.Size = New System.Drawing.Size(120, 58)
        Me.AdeguoCodiciIvaX.TabIndex = 637
        Me.AdeguoCodiciIvaX.Text = "Adeguo le impostazioni dei Codici Iva già presenti"
        Me.AdeguoCodiciIvaX.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.AdeguoCodiciIvaX.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(22, 165)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 61)
        Me.Label1.TabIndex = 634
        Me.Label1.Text = "Selezionare la ditta dalla quale importare >"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        '
        'OptImportazSimulata
        '
        Me.OptImportazSimulata.AutoSize = True
        Me.OptImportazSimulata.Checked = True
        Me.OptImportazSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImportazSimulata.Location = New System.Drawing.Point(537, 151)
        Me.OptImportazSimulata.Name = "OptImportazSimulata"
        Me.OptImportazSimulata.Size = New System.Drawing.Size(125, 17)
        Me.OptImportazSimulata.TabIndex = 635
        Me.OptImportazSimulata.TabStop = True
        Me.OptImportazSimulata.Text = "importazione simulata"
        Me.OptImportazSimulata.UseVisualStyleBackColor = True
        '
        'ListDitteX
        '
        Me.ListDitteX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListDitteX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListDitteX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListDitteX.FormattingEnabled = True
        Me.ListDitteX.ItemHeight = 15
        Me.ListDitteX.Location = New System.Drawing.Point(115, 165)
        Me.ListDitteX.Name = "ListDitteX"
        Me.ListDitteX.Size = New System.Drawing.Size(296, 60)
        Me.ListDitteX.TabIndex = 632
        '
        'LabelMultiLine4
        '
        Me.LabelMultiLine4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine4.Location = New System.Drawing.Point(15, 26)
        Me.LabelMultiLine4.Name = "LabelMultiLine4"
        Me.LabelMultiLine4.Size = New System.Drawing.Size(660, 108)
        Me.LabelMultiLine4.TabIndex = 638
        Me.LabelMultiLine4.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine4.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.LabelMultiLine4.zText = resources.GetString("LabelMultiLine4.zText")
        Me.LabelMultiLine4.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(32, 4)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(387, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "zCodiciIva-McHelp.html"
        '
        'PredefPerImportXmlRicevute
        '
        Me.PredefPerImportXmlRicevute.BackColor = System.Drawing.Color.Transparent
        Me.PredefPerImportXmlRicevute.Location = New System.Drawing.Point(12, 404)
        Me.PredefPerImportXmlRicevute.Name = "PredefPerImportXmlRicevute"
        Me.PredefPerImportXmlRicevute.Size = New System.Drawing.Size(457, 21)
        Me.PredefPerImportXmlRicevute.TabIndex = 724
        Me.PredefPerImportXmlRicevute.Value = ""
        Me.PredefPerImportXmlRicevute.zAllineaDx = False
        Me.PredefPerImportXmlRicevute.zCaption = "Importaz fatture xml ricevute: Codice iva predefinito per fatture di nuovi sogget" & _
    "ti"
        Me.PredefPerImportXmlRicevute.zColoreBlu = False
        Me.PredefPerImportXmlRicevute.zDimensione = BrariZa.Varie.Dimensioni.MaxMaxMedio
        Me.PredefPerImportXmlRicevute.zLunLabel = 130
        Me.PredefPerImportXmlRicevute.zMaiuscolo = False
        Me.PredefPerImportXmlRicevute.zMaxDecimali = -1
        Me.PredefPerImportXmlRicevute.zMaxLength = 32767
        Me.PredefPerImportXmlRicevute.zMultiLine = False
        Me.PredefPerImportXmlRicevute.zNomeCampoField = Nothing
        Me.PredefPerImportXmlRicevute.zNumDecimali = 2
        Me.PredefPerImportXmlRicevute.zPriorita = 0
        Me.PredefPerImportXmlRicevute.zRsData = "TaInte"
        Me.PredefPerImportXmlRicevute.zTipo = GetType(Boolean)
        Me.PredefPerImportXmlRicevute.zToolTipDescrizione = Nothing
        '
        'zCodiciIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 657)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zCodiciIva"
        Me.Text = "Tabella CODICI IVA"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
