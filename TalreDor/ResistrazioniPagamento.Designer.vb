Partial Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResistrazioniPagamento))
        Me.APX = New BrariZa.RtCombo()
        Me.AnnoX = New BrariZa.Rt()
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame7 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.LabelDescrArt = New BrariZa.LabelMultiLine()
        Me.NprotEst = New BrariZa.iDatiText()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.NprotX = New BrariZa.Rt()
        Me.ArticoloX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.Frame4 = New BrariZa.Frame()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.CfpA = New BrariZa.iDatiText()
        Me.FrameTotali = New BrariZa.Frame()
        Me.TotAvere = New BrariZa.iDatiText()
        Me.Sbilancio = New BrariZa.iDatiText()
        Me.TotDare = New BrariZa.iDatiText()
        Me.CfpD = New BrariZa.iDatiText()
        Me.ContoD = New BrariZa.iDatiText()
        Me.ContoA = New BrariZa.iDatiText()
        Me.PNuovaRiga = New BrariZa.Bottone(Me.components)
        Me.FrameRigaMov = New BrariZa.Frame()
        Me.nl = New BrariZa.iDatiText()
        Me.FrameControp = New BrariZa.Frame()
        Me.DiversiControp = New BrariZa.iDatiText()
        Me.CfpControp = New BrariZa.RtCombo()
        Me.ContoControp = New BrariZa.Rt()
        Me.Frame2 = New BrariZa.Frame()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.ContropAutomatiche = New BrariZa.iDatiText()
        Me.cfpR1 = New BrariZa.RtCombo()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.ContoR1 = New BrariZa.Rt()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.ImpoAvere = New BrariZa.iDatiText()
        Me.ImpoDare = New BrariZa.iDatiText()
        Me.Posi = New BrariZa.iDatiText()
        Me.pEliminaRiga = New BrariZa.Bottone(Me.components)
        Me.PConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.DescrizioneMov = New BrariZa.iDatiText()
        Me.GrigliaRigheMov = New BrariZa.GrigliaX()
        Me.ContoInte = New BrariZa.Rt()
        Me.CFPInte = New BrariZa.RtCombo()
        Me.Framexxx = New BrariZa.Frame()
        Me.FrameRigaPagamento = New BrariZa.Frame()
        Me.Nomey = New BrariZa.Label(Me.components)
        Me.ArticoloFattPagata = New BrariZa.iDatiText()
        Me.Descrizioney = New BrariZa.Label(Me.components)
        Me.ImportoPagato = New BrariZa.iDatiText()
        Me.Importo = New BrariZa.iDatiText()
        Me.nlScadenza = New BrariZa.iDatiText()
        Me.Saldo = New BrariZa.iDatiText()
        Me.Arrot = New BrariZa.iDatiText()
        Me.PosiPagamento = New BrariZa.iDatiText()
        Me.pEliminaRigaPagamento = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaPagamento = New BrariZa.Bottone(Me.components)
        Me.TotArrot = New BrariZa.McTotali()
        Me.McTotali1 = New BrariZa.McTotali()
        Me.GrigliaRighePag = New BrariZa.GrigliaX()
        Me.GrigliaRigheScad = New BrariZa.GrigliaX()
        Me.CheckRaggruppo = New System.Windows.Forms.CheckBox()
        Me.LabelRegistrazioneNonNuova = New BrariZa.LabelMultiLine()
        Me.Frame5 = New BrariZa.Frame()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.FrameConti = New BrariZa.Frame()
        Me.ImportoSpese = New BrariZa.iDatiText()
        Me.ContoSpese = New BrariZa.Rt()
        Me.ContoCassaBanca = New BrariZa.Rt()
        Me.ContoArrot = New BrariZa.Rt()
        Me.GrigliaRigheXXX = New BrariZa.GrigliaX()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Articolo = New BrariZa.iDatiText()
        Me.NProt = New BrariZa.iDatiText()
        Me.Est = New BrariZa.iDatiText()
        Me.CausaleArt = New BrariZa.Rt()
        Me.Data = New BrariZa.iDatiText()
        Me.DtDoc = New BrariZa.iDatiText()
        Me.NDoc = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Anno = New BrariZa.iDatiText()
        Me.DaScadAP = New BrariZa.iDatiText()
        Me.Riva = New BrariZa.iDatiText()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pVerifPagamenti = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.NoRegCont = New BrariZa.iDatiText()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.CkNoDescrScad = New BrariZa.iDatiText()
        Me.Frame1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameTotali.SuspendLayout()
        Me.FrameRigaMov.SuspendLayout()
        Me.FrameControp.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Framexxx.SuspendLayout()
        Me.FrameRigaPagamento.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameConti.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.TabDati3.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.SuspendLayout()
        '
        'APX
        '
        Me.APX.BackColor = System.Drawing.SystemColors.Control
        Me.APX.Location = New System.Drawing.Point(45, 160)
        Me.APX.Name = "APX"
        Me.APX.Size = New System.Drawing.Size(365, 24)
        Me.APX.TabIndex = 1
        Me.APX.Value = ""
        Me.APX.zAllineaDx = False
        Me.APX.zCaption = "Scadenze attive o passive"
        Me.APX.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.APX.zLunLabel = 185
        Me.APX.zNomeCampoField = ""
        Me.APX.zPriorita = 0
        Me.APX.zRecordSource = "Select * from ScadenzeAP where cod<>'T'"
        Me.APX.zRsData = ""
        Me.APX.zT1Invisible = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(45, 130)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(106, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 40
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
        Me.AnnoX.zTipo = GetType(System.Int16)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.Frame7)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(45, 192)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(821, 237)
        Me.Frame1.TabIndex = 2
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.PNuovo)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(20, 14)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(777, 70)
        Me.Frame7.TabIndex = 3
        Me.Frame7.zCaption = ""
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 1
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(23, 25)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(188, 33)
        Me.PNuovo.TabIndex = 4
        Me.PNuovo.Text = "Nuova registrazione"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.LabelDescrArt)
        Me.Frame3.Controls.Add(Me.NprotEst)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.NprotX)
        Me.Frame3.Controls.Add(Me.ArticoloX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(20, 92)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(787, 126)
        Me.Frame3.TabIndex = 5
        Me.Frame3.zCaption = "apri registrazione già inserita"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'LabelDescrArt
        '
        Me.LabelDescrArt.Location = New System.Drawing.Point(203, 17)
        Me.LabelDescrArt.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(416, 100)
        Me.LabelDescrArt.TabIndex = 44
        Me.LabelDescrArt.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDescrArt.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.LabelDescrArt.zText = "Label1"
        Me.LabelDescrArt.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NprotEst
        '
        Me.NprotEst.BackColor = System.Drawing.Color.Transparent
        Me.NprotEst.Location = New System.Drawing.Point(23, 32)
        Me.NprotEst.Name = "NprotEst"
        Me.NprotEst.Size = New System.Drawing.Size(152, 23)
        Me.NprotEst.TabIndex = 6
        Me.NprotEst.Value = ""
        Me.NprotEst.zAllineaDx = False
        Me.NprotEst.zCaption = "N.Protocollo"
        Me.NprotEst.zColoreBlu = False
        Me.NprotEst.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.NprotEst.zLunLabel = 85
        Me.NprotEst.zMaiuscolo = False
        Me.NprotEst.zMaxDecimali = -1
        Me.NprotEst.zMaxLength = 10
        Me.NprotEst.zMultiLine = False
        Me.NprotEst.zNomeCampoField = Nothing
        Me.NprotEst.zNumDecimali = 2
        Me.NprotEst.zPriorita = 0
        Me.NprotEst.zRsData = ""
        Me.NprotEst.zTipo = GetType(String)
        Me.NprotEst.zToolTipDescrizione = Nothing
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(23, 77)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(171, 33)
        Me.PApri.TabIndex = 8
        Me.PApri.Text = "Apri registrazione"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.ApriRegistrazione
        Me.PApri.zTred = False
        '
        'NprotX
        '
        Me.NprotX.BackColor = System.Drawing.Color.Transparent
        Me.NprotX.Location = New System.Drawing.Point(176, 31)
        Me.NprotX.Margin = New System.Windows.Forms.Padding(4)
        Me.NprotX.Name = "NprotX"
        Me.NprotX.Size = New System.Drawing.Size(27, 24)
        Me.NprotX.TabIndex = 7
        Me.NprotX.Value = ""
        Me.NprotX.zAllineaDx = False
        Me.NprotX.zCaption = "N.Protocollo"
        Me.NprotX.zColoreBlu = False
        Me.NprotX.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.NprotX.zEsceAncheSeNonEsiste = False
        Me.NprotX.zEventoBinocolo = False
        Me.NprotX.zINIfile = ""
        Me.NprotX.zLunCod = 0
        Me.NprotX.zLunLabel = 0
        Me.NprotX.zMaiuscolo = True
        Me.NprotX.zMaxLength = 32767
        Me.NprotX.zNomeCampoDescr = "Causale"
        Me.NprotX.zNomeCampoDescr1 = "ContoDare"
        Me.NprotX.zNomeCampoField = ""
        Me.NprotX.zNomeCampoIngresso = "NProt"
        Me.NprotX.zObbligatorio = False
        Me.NprotX.zOrderBy = "NProt"
        Me.NprotX.zOrdineDescrescente = True
        Me.NprotX.zPriorita = 0
        Me.NprotX.zRecordSource = ""
        Me.NprotX.zRsData = ""
        Me.NprotX.zSt = Nothing
        Me.NprotX.zTipo = GetType(System.Int16)
        Me.NprotX.zTitolo = ""
        Me.NprotX.zToolTipDescrizione = Nothing
        Me.NprotX.zTrePt = False
        '
        'ArticoloX
        '
        Me.ArticoloX.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloX.Location = New System.Drawing.Point(640, 4)
        Me.ArticoloX.Margin = New System.Windows.Forms.Padding(4)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(155, 30)
        Me.ArticoloX.TabIndex = 9
        Me.ArticoloX.Value = ""
        Me.ArticoloX.zAllineaDx = True
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.ArticoloX.zEsceAncheSeNonEsiste = False
        Me.ArticoloX.zEventoBinocolo = False
        Me.ArticoloX.zINIfile = ""
        Me.ArticoloX.zLunCod = 40
        Me.ArticoloX.zLunLabel = 80
        Me.ArticoloX.zMaiuscolo = True
        Me.ArticoloX.zMaxLength = 32767
        Me.ArticoloX.zNomeCampoDescr = "Causale"
        Me.ArticoloX.zNomeCampoDescr1 = ""
        Me.ArticoloX.zNomeCampoField = ""
        Me.ArticoloX.zNomeCampoIngresso = "nreg"
        Me.ArticoloX.zObbligatorio = False
        Me.ArticoloX.zOrderBy = "nreg"
        Me.ArticoloX.zOrdineDescrescente = True
        Me.ArticoloX.zPriorita = 0
        Me.ArticoloX.zRecordSource = ""
        Me.ArticoloX.zRsData = ""
        Me.ArticoloX.zSt = Nothing
        Me.ArticoloX.zTipo = GetType(System.Int16)
        Me.ArticoloX.zTitolo = ""
        Me.ArticoloX.zToolTipDescrizione = Nothing
        Me.ArticoloX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(703, 76)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(174, 30)
        Me.RIvaX.TabIndex = 37
        Me.RIvaX.Value = ""
        Me.RIvaX.Visible = False
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Selezionare registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 60
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = False
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from RegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = ""
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(782, 537)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 213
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
        Me.PConferma.Location = New System.Drawing.Point(675, 537)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 212
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.McHelp4)
        Me.Frame4.Controls.Add(Me.CfpA)
        Me.Frame4.Controls.Add(Me.FrameTotali)
        Me.Frame4.Controls.Add(Me.CfpD)
        Me.Frame4.Controls.Add(Me.ContoD)
        Me.Frame4.Controls.Add(Me.ContoA)
        Me.Frame4.Controls.Add(Me.PNuovaRiga)
        Me.Frame4.Controls.Add(Me.FrameRigaMov)
        Me.Frame4.Controls.Add(Me.GrigliaRigheMov)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(4, 4)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(870, 506)
        Me.Frame4.TabIndex = 54
        Me.Frame4.zCaption = "registrazione contabile"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(16, 22)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(245, 40)
        Me.McHelp4.TabIndex = 75
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "Clicca quì per istruzioni"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.McHelp4.zFileDaAprire = "ResistrazioniPagamento-McHelp.html#ScritturaContabile"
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
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.One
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
        'FrameTotali
        '
        Me.FrameTotali.Controls.Add(Me.TotAvere)
        Me.FrameTotali.Controls.Add(Me.Sbilancio)
        Me.FrameTotali.Controls.Add(Me.TotDare)
        Me.FrameTotali.Enabled = False
        Me.FrameTotali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameTotali.Location = New System.Drawing.Point(409, 354)
        Me.FrameTotali.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameTotali.Name = "FrameTotali"
        Me.FrameTotali.Size = New System.Drawing.Size(445, 30)
        Me.FrameTotali.TabIndex = 69
        Me.FrameTotali.Visible = False
        Me.FrameTotali.zCaption = ""
        Me.FrameTotali.zColore = System.Drawing.Color.Transparent
        Me.FrameTotali.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameTotali.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameTotali.zSpessoreBordo = 1
        Me.FrameTotali.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameTotali.zTred = False
        '
        'TotAvere
        '
        Me.TotAvere.BackColor = System.Drawing.Color.Transparent
        Me.TotAvere.Location = New System.Drawing.Point(158, 4)
        Me.TotAvere.Margin = New System.Windows.Forms.Padding(4)
        Me.TotAvere.Name = "TotAvere"
        Me.TotAvere.Size = New System.Drawing.Size(136, 23)
        Me.TotAvere.TabIndex = 35
        Me.TotAvere.Value = ""
        Me.TotAvere.zAllineaDx = True
        Me.TotAvere.zCaption = "TotAvere"
        Me.TotAvere.zColoreBlu = False
        Me.TotAvere.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.TotAvere.zLunLabel = 65
        Me.TotAvere.zMaiuscolo = False
        Me.TotAvere.zMaxDecimali = -1
        Me.TotAvere.zMaxLength = 32767
        Me.TotAvere.zMultiLine = False
        Me.TotAvere.zNomeCampoField = Nothing
        Me.TotAvere.zNumDecimali = 2
        Me.TotAvere.zPriorita = 0
        Me.TotAvere.zRsData = ""
        Me.TotAvere.zTipo = GetType(Decimal)
        Me.TotAvere.zToolTipDescrizione = Nothing
        '
        'Sbilancio
        '
        Me.Sbilancio.BackColor = System.Drawing.Color.Transparent
        Me.Sbilancio.Location = New System.Drawing.Point(302, 4)
        Me.Sbilancio.Margin = New System.Windows.Forms.Padding(4)
        Me.Sbilancio.Name = "Sbilancio"
        Me.Sbilancio.Size = New System.Drawing.Size(135, 23)
        Me.Sbilancio.TabIndex = 36
        Me.Sbilancio.Value = ""
        Me.Sbilancio.zAllineaDx = True
        Me.Sbilancio.zCaption = "Sbilancio"
        Me.Sbilancio.zColoreBlu = False
        Me.Sbilancio.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.Sbilancio.zLunLabel = 65
        Me.Sbilancio.zMaiuscolo = False
        Me.Sbilancio.zMaxDecimali = -1
        Me.Sbilancio.zMaxLength = 32767
        Me.Sbilancio.zMultiLine = False
        Me.Sbilancio.zNomeCampoField = Nothing
        Me.Sbilancio.zNumDecimali = 2
        Me.Sbilancio.zPriorita = 0
        Me.Sbilancio.zRsData = ""
        Me.Sbilancio.zTipo = GetType(Decimal)
        Me.Sbilancio.zToolTipDescrizione = Nothing
        '
        'TotDare
        '
        Me.TotDare.BackColor = System.Drawing.Color.Transparent
        Me.TotDare.Location = New System.Drawing.Point(4, 4)
        Me.TotDare.Margin = New System.Windows.Forms.Padding(4)
        Me.TotDare.Name = "TotDare"
        Me.TotDare.Size = New System.Drawing.Size(146, 23)
        Me.TotDare.TabIndex = 34
        Me.TotDare.Value = ""
        Me.TotDare.zAllineaDx = True
        Me.TotDare.zCaption = "TotDare"
        Me.TotDare.zColoreBlu = False
        Me.TotDare.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.TotDare.zLunLabel = 65
        Me.TotDare.zMaiuscolo = False
        Me.TotDare.zMaxDecimali = -1
        Me.TotDare.zMaxLength = 32767
        Me.TotDare.zMultiLine = False
        Me.TotDare.zNomeCampoField = Nothing
        Me.TotDare.zNumDecimali = 2
        Me.TotDare.zPriorita = 0
        Me.TotDare.zRsData = ""
        Me.TotDare.zTipo = GetType(Decimal)
        Me.TotDare.zToolTipDescrizione = Nothing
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
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.One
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
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.One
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
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.One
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
        Me.PNuovaRiga.Location = New System.Drawing.Point(16, 354)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 71
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.NuovaRiga
        Me.PNuovaRiga.zTred = False
        '
        'FrameRigaMov
        '
        Me.FrameRigaMov.Controls.Add(Me.nl)
        Me.FrameRigaMov.Controls.Add(Me.FrameControp)
        Me.FrameRigaMov.Controls.Add(Me.Frame2)
        Me.FrameRigaMov.Controls.Add(Me.Posi)
        Me.FrameRigaMov.Controls.Add(Me.pEliminaRiga)
        Me.FrameRigaMov.Controls.Add(Me.PConfermaRiga)
        Me.FrameRigaMov.Controls.Add(Me.DescrizioneMov)
        Me.FrameRigaMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaMov.Location = New System.Drawing.Point(45, 392)
        Me.FrameRigaMov.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaMov.Name = "FrameRigaMov"
        Me.FrameRigaMov.Size = New System.Drawing.Size(829, 179)
        Me.FrameRigaMov.TabIndex = 72
        Me.FrameRigaMov.zCaption = "Dati riga"
        Me.FrameRigaMov.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaMov.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaMov.zSpessoreBordo = 1
        Me.FrameRigaMov.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaMov.zTred = False
        '
        'nl
        '
        Me.nl.BackColor = System.Drawing.Color.Transparent
        Me.nl.Enabled = False
        Me.nl.Location = New System.Drawing.Point(785, 96)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(35, 18)
        Me.nl.TabIndex = 50
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.nl.zLunLabel = 0
        Me.nl.zMaiuscolo = False
        Me.nl.zMaxDecimali = -1
        Me.nl.zMaxLength = 32767
        Me.nl.zMultiLine = False
        Me.nl.zNomeCampoField = Nothing
        Me.nl.zNumDecimali = 0
        Me.nl.zPriorita = 0
        Me.nl.zRsData = "TaRigheIva"
        Me.nl.zTipo = GetType(String)
        Me.nl.zToolTipDescrizione = Nothing
        '
        'FrameControp
        '
        Me.FrameControp.Controls.Add(Me.DiversiControp)
        Me.FrameControp.Controls.Add(Me.CfpControp)
        Me.FrameControp.Controls.Add(Me.ContoControp)
        Me.FrameControp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameControp.Location = New System.Drawing.Point(15, 138)
        Me.FrameControp.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameControp.Name = "FrameControp"
        Me.FrameControp.Size = New System.Drawing.Size(442, 26)
        Me.FrameControp.TabIndex = 49
        Me.FrameControp.zCaption = ""
        Me.FrameControp.zColore = System.Drawing.Color.Transparent
        Me.FrameControp.zColoreLabel = System.Drawing.Color.Gray
        Me.FrameControp.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameControp.zSpessoreBordo = 1
        Me.FrameControp.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameControp.zTred = False
        '
        'DiversiControp
        '
        Me.DiversiControp.BackColor = System.Drawing.Color.Transparent
        Me.DiversiControp.Location = New System.Drawing.Point(385, 0)
        Me.DiversiControp.Name = "DiversiControp"
        Me.DiversiControp.Size = New System.Drawing.Size(49, 20)
        Me.DiversiControp.TabIndex = 48
        Me.DiversiControp.Value = ""
        Me.DiversiControp.zAllineaDx = False
        Me.DiversiControp.zCaption = "Diversi"
        Me.DiversiControp.zColoreBlu = False
        Me.DiversiControp.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.DiversiControp.zLunLabel = 100
        Me.DiversiControp.zMaiuscolo = False
        Me.DiversiControp.zMaxDecimali = -1
        Me.DiversiControp.zMaxLength = 32767
        Me.DiversiControp.zMultiLine = False
        Me.DiversiControp.zNomeCampoField = Nothing
        Me.DiversiControp.zNumDecimali = 2
        Me.DiversiControp.zPriorita = 0
        Me.DiversiControp.zRsData = "tarighemov"
        Me.DiversiControp.zTipo = GetType(Boolean)
        Me.DiversiControp.zToolTipDescrizione = Nothing
        '
        'CfpControp
        '
        Me.CfpControp.BackColor = System.Drawing.Color.Transparent
        Me.CfpControp.Location = New System.Drawing.Point(4, 3)
        Me.CfpControp.Name = "CfpControp"
        Me.CfpControp.Size = New System.Drawing.Size(138, 21)
        Me.CfpControp.TabIndex = 47
        Me.CfpControp.Value = ""
        Me.CfpControp.zAllineaDx = False
        Me.CfpControp.zCaption = "contropartita"
        Me.CfpControp.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.CfpControp.zLunLabel = 66
        Me.CfpControp.zNomeCampoField = ""
        Me.CfpControp.zPriorita = 1
        Me.CfpControp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpControp.zRsData = "TaRigheMov"
        Me.CfpControp.zT1Invisible = False
        '
        'ContoControp
        '
        Me.ContoControp.BackColor = System.Drawing.Color.Transparent
        Me.ContoControp.Location = New System.Drawing.Point(142, 3)
        Me.ContoControp.Name = "ContoControp"
        Me.ContoControp.Size = New System.Drawing.Size(292, 20)
        Me.ContoControp.TabIndex = 46
        Me.ContoControp.Value = ""
        Me.ContoControp.zAllineaDx = False
        Me.ContoControp.zCaption = "ContoControp"
        Me.ContoControp.zColoreBlu = False
        Me.ContoControp.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.ContoControp.zEsceAncheSeNonEsiste = False
        Me.ContoControp.zEventoBinocolo = False
        Me.ContoControp.zINIfile = ""
        Me.ContoControp.zLunCod = 60
        Me.ContoControp.zLunLabel = 0
        Me.ContoControp.zMaiuscolo = True
        Me.ContoControp.zMaxLength = 32767
        Me.ContoControp.zNomeCampoDescr = "Descrizione1"
        Me.ContoControp.zNomeCampoDescr1 = ""
        Me.ContoControp.zNomeCampoField = ""
        Me.ContoControp.zNomeCampoIngresso = "cod"
        Me.ContoControp.zObbligatorio = False
        Me.ContoControp.zOrderBy = "cod"
        Me.ContoControp.zOrdineDescrescente = False
        Me.ContoControp.zPriorita = 0
        Me.ContoControp.zRecordSource = ""
        Me.ContoControp.zRsData = "TaRigheMov"
        Me.ContoControp.zSt = Nothing
        Me.ContoControp.zTipo = GetType(String)
        Me.ContoControp.zTitolo = "Ricerca conti"
        Me.ContoControp.zToolTipDescrizione = Nothing
        Me.ContoControp.zTrePt = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.ContropAutomatiche)
        Me.Frame2.Controls.Add(Me.cfpR1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.ContoR1)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.ImpoAvere)
        Me.Frame2.Controls.Add(Me.ImpoDare)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(15, 17)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(801, 57)
        Me.Frame2.TabIndex = 45
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(709, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 19)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "avere"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Two
        '
        'ContropAutomatiche
        '
        Me.ContropAutomatiche.BackColor = System.Drawing.Color.Transparent
        Me.ContropAutomatiche.Location = New System.Drawing.Point(-28, 25)
        Me.ContropAutomatiche.Name = "ContropAutomatiche"
        Me.ContropAutomatiche.Size = New System.Drawing.Size(140, 20)
        Me.ContropAutomatiche.TabIndex = 73
        Me.ContropAutomatiche.Value = ""
        Me.ContropAutomatiche.zAllineaDx = False
        Me.ContropAutomatiche.zCaption = "contropartite automatiche"
        Me.ContropAutomatiche.zColoreBlu = False
        Me.ContropAutomatiche.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.ContropAutomatiche.zLunLabel = 100
        Me.ContropAutomatiche.zMaiuscolo = False
        Me.ContropAutomatiche.zMaxDecimali = -1
        Me.ContropAutomatiche.zMaxLength = 32767
        Me.ContropAutomatiche.zMultiLine = False
        Me.ContropAutomatiche.zNomeCampoField = Nothing
        Me.ContropAutomatiche.zNumDecimali = 2
        Me.ContropAutomatiche.zPriorita = 0
        Me.ContropAutomatiche.zRsData = ""
        Me.ContropAutomatiche.zTipo = GetType(Boolean)
        Me.ContropAutomatiche.zToolTipDescrizione = Nothing
        '
        'cfpR1
        '
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(16, 21)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(90, 28)
        Me.cfpR1.TabIndex = 10
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.cfpR1.zLunLabel = 66
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = "TaRigheMov"
        Me.cfpR1.zT1Invisible = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(619, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 18)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "dare"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Two
        '
        'ContoR1
        '
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(108, 23)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(503, 24)
        Me.ContoR1.TabIndex = 9
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "ContoR1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.Three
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
        Me.ContoR1.zRsData = "TaRigheMov"
        Me.ContoR1.zSt = Nothing
        Me.ContoR1.zTipo = GetType(String)
        Me.ContoR1.zTitolo = "Ricerca conti"
        Me.ContoR1.zToolTipDescrizione = Nothing
        Me.ContoR1.zTrePt = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(13, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "conto/cliente/fornitore"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Two
        '
        'ImpoAvere
        '
        Me.ImpoAvere.BackColor = System.Drawing.Color.Transparent
        Me.ImpoAvere.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImpoAvere.Location = New System.Drawing.Point(708, 21)
        Me.ImpoAvere.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImpoAvere.Name = "ImpoAvere"
        Me.ImpoAvere.Size = New System.Drawing.Size(89, 24)
        Me.ImpoAvere.TabIndex = 14
        Me.ImpoAvere.Value = ""
        Me.ImpoAvere.zAllineaDx = False
        Me.ImpoAvere.zCaption = "avere"
        Me.ImpoAvere.zColoreBlu = False
        Me.ImpoAvere.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.ImpoAvere.zLunLabel = 0
        Me.ImpoAvere.zMaiuscolo = False
        Me.ImpoAvere.zMaxDecimali = -1
        Me.ImpoAvere.zMaxLength = 32767
        Me.ImpoAvere.zMultiLine = False
        Me.ImpoAvere.zNomeCampoField = Nothing
        Me.ImpoAvere.zNumDecimali = 2
        Me.ImpoAvere.zPriorita = 0
        Me.ImpoAvere.zRsData = "TaRigheMov"
        Me.ImpoAvere.zTipo = GetType(Decimal)
        Me.ImpoAvere.zToolTipDescrizione = Nothing
        '
        'ImpoDare
        '
        Me.ImpoDare.BackColor = System.Drawing.Color.Transparent
        Me.ImpoDare.Location = New System.Drawing.Point(618, 21)
        Me.ImpoDare.Name = "ImpoDare"
        Me.ImpoDare.Size = New System.Drawing.Size(86, 24)
        Me.ImpoDare.TabIndex = 17
        Me.ImpoDare.Value = ""
        Me.ImpoDare.zAllineaDx = True
        Me.ImpoDare.zCaption = "dare"
        Me.ImpoDare.zColoreBlu = False
        Me.ImpoDare.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.ImpoDare.zLunLabel = 0
        Me.ImpoDare.zMaiuscolo = False
        Me.ImpoDare.zMaxDecimali = -1
        Me.ImpoDare.zMaxLength = 32767
        Me.ImpoDare.zMultiLine = False
        Me.ImpoDare.zNomeCampoField = Nothing
        Me.ImpoDare.zNumDecimali = 0
        Me.ImpoDare.zPriorita = 0
        Me.ImpoDare.zRsData = "TaRigheMov"
        Me.ImpoDare.zTipo = GetType(Decimal)
        Me.ImpoDare.zToolTipDescrizione = Nothing
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(785, 111)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(35, 20)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 0
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheMov"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(695, 136)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(91, 28)
        Me.pEliminaRiga.TabIndex = 41
        Me.pEliminaRiga.Text = "Elimina riga"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.NuovaRegPagEliminaRiga
        Me.pEliminaRiga.zTred = False
        '
        'PConfermaRiga
        '
        Me.PConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiga.Location = New System.Drawing.Point(563, 136)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(126, 28)
        Me.PConfermaRiga.TabIndex = 40
        Me.PConfermaRiga.Text = "Conferma riga"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        Me.PConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.NuovaRegPagConfermaRiga
        Me.PConfermaRiga.zTred = False
        '
        'DescrizioneMov
        '
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(35, 81)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(352, 35)
        Me.DescrizioneMov.TabIndex = 12
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.DescrizioneMov.zLunLabel = 60
        Me.DescrizioneMov.zMaiuscolo = False
        Me.DescrizioneMov.zMaxDecimali = -1
        Me.DescrizioneMov.zMaxLength = 32767
        Me.DescrizioneMov.zMultiLine = True
        Me.DescrizioneMov.zNomeCampoField = "Descrizione"
        Me.DescrizioneMov.zNumDecimali = 0
        Me.DescrizioneMov.zPriorita = 0
        Me.DescrizioneMov.zRsData = "TaRigheMov"
        Me.DescrizioneMov.zTipo = GetType(String)
        Me.DescrizioneMov.zToolTipDescrizione = Nothing
        '
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(16, 76)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(829, 421)
        Me.GrigliaRigheMov.TabIndex = 74
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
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
        'ContoInte
        '
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(332, 11)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(482, 24)
        Me.ContoInte.TabIndex = 201
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "ContoInte"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.ContoInte.zEsceAncheSeNonEsiste = False
        Me.ContoInte.zEventoBinocolo = False
        Me.ContoInte.zINIfile = ""
        Me.ContoInte.zLunCod = 90
        Me.ContoInte.zLunLabel = 0
        Me.ContoInte.zMaiuscolo = True
        Me.ContoInte.zMaxLength = 32767
        Me.ContoInte.zNomeCampoDescr = "Descrizione1"
        Me.ContoInte.zNomeCampoDescr1 = ""
        Me.ContoInte.zNomeCampoField = "conto"
        Me.ContoInte.zNomeCampoIngresso = "cod"
        Me.ContoInte.zObbligatorio = False
        Me.ContoInte.zOrderBy = "cod"
        Me.ContoInte.zOrdineDescrescente = False
        Me.ContoInte.zPriorita = 0
        Me.ContoInte.zRecordSource = ""
        Me.ContoInte.zRsData = "Tainte"
        Me.ContoInte.zSt = Nothing
        Me.ContoInte.zTipo = GetType(String)
        Me.ContoInte.zTitolo = "Ricerca conti"
        Me.ContoInte.zToolTipDescrizione = Nothing
        Me.ContoInte.zTrePt = False
        '
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(226, 9)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(100, 26)
        Me.CFPInte.TabIndex = 200
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "RtCombo"
        Me.CFPInte.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.CFPInte.zLunLabel = 76
        Me.CFPInte.zNomeCampoField = "CFP"
        Me.CFPInte.zPriorita = 0
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPInte.zRsData = "TaInte"
        Me.CFPInte.zT1Invisible = True
        '
        'Framexxx
        '
        Me.Framexxx.Controls.Add(Me.CFPInte)
        Me.Framexxx.Controls.Add(Me.ContoInte)
        Me.Framexxx.Controls.Add(Me.FrameRigaPagamento)
        Me.Framexxx.Controls.Add(Me.TotArrot)
        Me.Framexxx.Controls.Add(Me.McTotali1)
        Me.Framexxx.Controls.Add(Me.GrigliaRighePag)
        Me.Framexxx.Controls.Add(Me.GrigliaRigheScad)
        Me.Framexxx.Controls.Add(Me.CheckRaggruppo)
        Me.Framexxx.Controls.Add(Me.LabelRegistrazioneNonNuova)
        Me.Framexxx.Controls.Add(Me.CkNoDescrScad)
        Me.Framexxx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Framexxx.Location = New System.Drawing.Point(4, 66)
        Me.Framexxx.Margin = New System.Windows.Forms.Padding(4)
        Me.Framexxx.Name = "Framexxx"
        Me.Framexxx.Size = New System.Drawing.Size(861, 455)
        Me.Framexxx.TabIndex = 55
        Me.Framexxx.zCaption = "selezione scadenze"
        Me.Framexxx.zColore = System.Drawing.Color.Transparent
        Me.Framexxx.zColoreLabel = System.Drawing.Color.Blue
        Me.Framexxx.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Framexxx.zSpessoreBordo = 0
        Me.Framexxx.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Framexxx.zTred = False
        '
        'FrameRigaPagamento
        '
        Me.FrameRigaPagamento.Controls.Add(Me.Nomey)
        Me.FrameRigaPagamento.Controls.Add(Me.ArticoloFattPagata)
        Me.FrameRigaPagamento.Controls.Add(Me.Descrizioney)
        Me.FrameRigaPagamento.Controls.Add(Me.ImportoPagato)
        Me.FrameRigaPagamento.Controls.Add(Me.Importo)
        Me.FrameRigaPagamento.Controls.Add(Me.nlScadenza)
        Me.FrameRigaPagamento.Controls.Add(Me.Saldo)
        Me.FrameRigaPagamento.Controls.Add(Me.Arrot)
        Me.FrameRigaPagamento.Controls.Add(Me.PosiPagamento)
        Me.FrameRigaPagamento.Controls.Add(Me.pEliminaRigaPagamento)
        Me.FrameRigaPagamento.Controls.Add(Me.PConfermaRigaPagamento)
        Me.FrameRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaPagamento.Location = New System.Drawing.Point(13, 338)
        Me.FrameRigaPagamento.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaPagamento.Name = "FrameRigaPagamento"
        Me.FrameRigaPagamento.Size = New System.Drawing.Size(836, 108)
        Me.FrameRigaPagamento.TabIndex = 205
        Me.FrameRigaPagamento.zCaption = "Dati riga"
        Me.FrameRigaPagamento.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaPagamento.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaPagamento.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaPagamento.zSpessoreBordo = 1
        Me.FrameRigaPagamento.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaPagamento.zTred = False
        '
        'Nomey
        '
        Me.Nomey.AutoSize = True
        Me.Nomey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Nomey.Location = New System.Drawing.Point(5, 18)
        Me.Nomey.Name = "Nomey"
        Me.Nomey.Size = New System.Drawing.Size(52, 17)
        Me.Nomey.TabIndex = 212
        Me.Nomey.Text = "Nomey"
        Me.Nomey.zDimensione = BrariZa.Varie.Dimensioni.Two
        '
        'ArticoloFattPagata
        '
        Me.ArticoloFattPagata.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloFattPagata.Enabled = False
        Me.ArticoloFattPagata.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ArticoloFattPagata.Location = New System.Drawing.Point(718, 7)
        Me.ArticoloFattPagata.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ArticoloFattPagata.Name = "ArticoloFattPagata"
        Me.ArticoloFattPagata.Size = New System.Drawing.Size(115, 20)
        Me.ArticoloFattPagata.TabIndex = 51
        Me.ArticoloFattPagata.Value = ""
        Me.ArticoloFattPagata.Visible = False
        Me.ArticoloFattPagata.zAllineaDx = False
        Me.ArticoloFattPagata.zCaption = "ArticoloFattPagata"
        Me.ArticoloFattPagata.zColoreBlu = False
        Me.ArticoloFattPagata.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.ArticoloFattPagata.zLunLabel = 80
        Me.ArticoloFattPagata.zMaiuscolo = False
        Me.ArticoloFattPagata.zMaxDecimali = -1
        Me.ArticoloFattPagata.zMaxLength = 32767
        Me.ArticoloFattPagata.zMultiLine = False
        Me.ArticoloFattPagata.zNomeCampoField = Nothing
        Me.ArticoloFattPagata.zNumDecimali = 2
        Me.ArticoloFattPagata.zPriorita = 0
        Me.ArticoloFattPagata.zRsData = "TaRighePag"
        Me.ArticoloFattPagata.zTipo = GetType(Decimal)
        Me.ArticoloFattPagata.zToolTipDescrizione = Nothing
        '
        'Descrizioney
        '
        Me.Descrizioney.AutoSize = True
        Me.Descrizioney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Descrizioney.Location = New System.Drawing.Point(5, 69)
        Me.Descrizioney.Name = "Descrizioney"
        Me.Descrizioney.Size = New System.Drawing.Size(67, 13)
        Me.Descrizioney.TabIndex = 50
        Me.Descrizioney.Text = "Descrizioney"
        Me.Descrizioney.zDimensione = BrariZa.Varie.Dimensioni.One
        '
        'ImportoPagato
        '
        Me.ImportoPagato.BackColor = System.Drawing.Color.Transparent
        Me.ImportoPagato.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoPagato.Location = New System.Drawing.Point(149, 37)
        Me.ImportoPagato.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoPagato.Name = "ImportoPagato"
        Me.ImportoPagato.Size = New System.Drawing.Size(202, 24)
        Me.ImportoPagato.TabIndex = 207
        Me.ImportoPagato.Value = ""
        Me.ImportoPagato.zAllineaDx = False
        Me.ImportoPagato.zCaption = "importo pagato"
        Me.ImportoPagato.zColoreBlu = False
        Me.ImportoPagato.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.ImportoPagato.zLunLabel = 110
        Me.ImportoPagato.zMaiuscolo = False
        Me.ImportoPagato.zMaxDecimali = -1
        Me.ImportoPagato.zMaxLength = 32767
        Me.ImportoPagato.zMultiLine = False
        Me.ImportoPagato.zNomeCampoField = Nothing
        Me.ImportoPagato.zNumDecimali = 2
        Me.ImportoPagato.zPriorita = 0
        Me.ImportoPagato.zRsData = "TaRighePag"
        Me.ImportoPagato.zTipo = GetType(Decimal)
        Me.ImportoPagato.zToolTipDescrizione = Nothing
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Enabled = False
        Me.Importo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Importo.Location = New System.Drawing.Point(8, 38)
        Me.Importo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(126, 24)
        Me.Importo.TabIndex = 206
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.Importo.zLunLabel = 60
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = Nothing
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = ""
        Me.Importo.zTipo = GetType(Decimal)
        Me.Importo.zToolTipDescrizione = Nothing
        '
        'nlScadenza
        '
        Me.nlScadenza.BackColor = System.Drawing.Color.Transparent
        Me.nlScadenza.Enabled = False
        Me.nlScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.nlScadenza.Location = New System.Drawing.Point(803, 64)
        Me.nlScadenza.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.nlScadenza.Name = "nlScadenza"
        Me.nlScadenza.Size = New System.Drawing.Size(30, 20)
        Me.nlScadenza.TabIndex = 48
        Me.nlScadenza.Value = ""
        Me.nlScadenza.zAllineaDx = False
        Me.nlScadenza.zCaption = ""
        Me.nlScadenza.zColoreBlu = False
        Me.nlScadenza.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.nlScadenza.zLunLabel = 0
        Me.nlScadenza.zMaiuscolo = False
        Me.nlScadenza.zMaxDecimali = -1
        Me.nlScadenza.zMaxLength = 32767
        Me.nlScadenza.zMultiLine = False
        Me.nlScadenza.zNomeCampoField = Nothing
        Me.nlScadenza.zNumDecimali = 2
        Me.nlScadenza.zPriorita = 0
        Me.nlScadenza.zRsData = "TaRighePag"
        Me.nlScadenza.zTipo = GetType(Decimal)
        Me.nlScadenza.zToolTipDescrizione = Nothing
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Saldo.Location = New System.Drawing.Point(355, 29)
        Me.Saldo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(84, 39)
        Me.Saldo.TabIndex = 208
        Me.Saldo.Value = ""
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "scadenza saldata"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.Saldo.zLunLabel = 120
        Me.Saldo.zMaiuscolo = False
        Me.Saldo.zMaxDecimali = -1
        Me.Saldo.zMaxLength = 32767
        Me.Saldo.zMultiLine = False
        Me.Saldo.zNomeCampoField = Nothing
        Me.Saldo.zNumDecimali = 2
        Me.Saldo.zPriorita = 0
        Me.Saldo.zRsData = "TaRighePag"
        Me.Saldo.zTipo = GetType(Boolean)
        Me.Saldo.zToolTipDescrizione = Nothing
        '
        'Arrot
        '
        Me.Arrot.BackColor = System.Drawing.Color.Transparent
        Me.Arrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Arrot.Location = New System.Drawing.Point(455, 38)
        Me.Arrot.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Arrot.Name = "Arrot"
        Me.Arrot.Size = New System.Drawing.Size(202, 24)
        Me.Arrot.TabIndex = 209
        Me.Arrot.Value = ""
        Me.Arrot.zAllineaDx = False
        Me.Arrot.zCaption = "arrotondamento"
        Me.Arrot.zColoreBlu = False
        Me.Arrot.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.Arrot.zLunLabel = 115
        Me.Arrot.zMaiuscolo = False
        Me.Arrot.zMaxDecimali = -1
        Me.Arrot.zMaxLength = 32767
        Me.Arrot.zMultiLine = False
        Me.Arrot.zNomeCampoField = Nothing
        Me.Arrot.zNumDecimali = 2
        Me.Arrot.zPriorita = 0
        Me.Arrot.zRsData = "TaRighePag"
        Me.Arrot.zTipo = GetType(Decimal)
        Me.Arrot.zToolTipDescrizione = Nothing
        '
        'PosiPagamento
        '
        Me.PosiPagamento.BackColor = System.Drawing.Color.Transparent
        Me.PosiPagamento.Enabled = False
        Me.PosiPagamento.Location = New System.Drawing.Point(803, 82)
        Me.PosiPagamento.Name = "PosiPagamento"
        Me.PosiPagamento.Size = New System.Drawing.Size(30, 20)
        Me.PosiPagamento.TabIndex = 11
        Me.PosiPagamento.Value = ""
        Me.PosiPagamento.zAllineaDx = False
        Me.PosiPagamento.zCaption = "PosiPagScad"
        Me.PosiPagamento.zColoreBlu = False
        Me.PosiPagamento.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.PosiPagamento.zLunLabel = 0
        Me.PosiPagamento.zMaiuscolo = False
        Me.PosiPagamento.zMaxDecimali = -1
        Me.PosiPagamento.zMaxLength = 32767
        Me.PosiPagamento.zMultiLine = False
        Me.PosiPagamento.zNomeCampoField = "Posi"
        Me.PosiPagamento.zNumDecimali = 0
        Me.PosiPagamento.zPriorita = 0
        Me.PosiPagamento.zRsData = "TaRighePag"
        Me.PosiPagamento.zTipo = GetType(String)
        Me.PosiPagamento.zToolTipDescrizione = Nothing
        '
        'pEliminaRigaPagamento
        '
        Me.pEliminaRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaPagamento.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaPagamento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaPagamento.Location = New System.Drawing.Point(674, 71)
        Me.pEliminaRigaPagamento.Name = "pEliminaRigaPagamento"
        Me.pEliminaRigaPagamento.Size = New System.Drawing.Size(120, 28)
        Me.pEliminaRigaPagamento.TabIndex = 211
        Me.pEliminaRigaPagamento.Text = "Elimina riga"
        Me.pEliminaRigaPagamento.UseVisualStyleBackColor = True
        Me.pEliminaRigaPagamento.zTipo = BrariZa.Bottone.TipiBottone.NuovaRegPagEliminaRiga
        Me.pEliminaRigaPagamento.zTred = False
        '
        'PConfermaRigaPagamento
        '
        Me.PConfermaRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaPagamento.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaPagamento.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaPagamento.Location = New System.Drawing.Point(674, 37)
        Me.PConfermaRigaPagamento.Name = "PConfermaRigaPagamento"
        Me.PConfermaRigaPagamento.Size = New System.Drawing.Size(120, 28)
        Me.PConfermaRigaPagamento.TabIndex = 210
        Me.PConfermaRigaPagamento.Text = "Conferma riga"
        Me.PConfermaRigaPagamento.UseVisualStyleBackColor = True
        Me.PConfermaRigaPagamento.zTipo = BrariZa.Bottone.TipiBottone.NuovaRegPagConfermaRiga
        Me.PConfermaRigaPagamento.zTred = False
        '
        'TotArrot
        '
        Me.TotArrot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotArrot.Location = New System.Drawing.Point(605, 340)
        Me.TotArrot.Name = "TotArrot"
        Me.TotArrot.Size = New System.Drawing.Size(244, 20)
        Me.TotArrot.TabIndex = 79
        Me.TotArrot.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotArrot.zCaption = "Totale Arrotondamento"
        Me.TotArrot.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.TotArrot.ZLarghezza = 0
        Me.TotArrot.zMaschera = "#,###,##0.00"
        Me.TotArrot.zNoBordo = False
        '
        'McTotali1
        '
        Me.McTotali1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.McTotali1.Location = New System.Drawing.Point(344, 340)
        Me.McTotali1.Name = "McTotali1"
        Me.McTotali1.Size = New System.Drawing.Size(237, 20)
        Me.McTotali1.TabIndex = 78
        Me.McTotali1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.McTotali1.zCaption = "Totale importo pagato"
        Me.McTotali1.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.McTotali1.ZLarghezza = 0
        Me.McTotali1.zMaschera = "#,###,##0.00"
        Me.McTotali1.zNoBordo = False
        '
        'GrigliaRighePag
        '
        Me.GrigliaRighePag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighePag.Location = New System.Drawing.Point(13, 204)
        Me.GrigliaRighePag.Name = "GrigliaRighePag"
        Me.GrigliaRighePag.Size = New System.Drawing.Size(836, 129)
        Me.GrigliaRighePag.TabIndex = 203
        Me.GrigliaRighePag.zAbilitaCerca = True
        Me.GrigliaRighePag.zAbilitaFiltra = False
        Me.GrigliaRighePag.zAdattaColonneAlTitolo = False
        Me.GrigliaRighePag.zAlternateColor = False
        Me.GrigliaRighePag.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighePag.zCaption = "scadenze selezionate"
        Me.GrigliaRighePag.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRighePag.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighePag.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRighePag.zNomeCampoIngresso = Nothing
        Me.GrigliaRighePag.ZOrderBy = Nothing
        Me.GrigliaRighePag.zOrdineDescrescente = False
        Me.GrigliaRighePag.ZRecordSource = Nothing
        Me.GrigliaRighePag.zSelezBluConAspRiga = True
        Me.GrigliaRighePag.zSpessoreBordo = 1
        Me.GrigliaRighePag.ZTabTemp = ""
        Me.GrigliaRighePag.zTred = False
        Me.GrigliaRighePag.zValoreIniziale = Nothing
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(13, 34)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(836, 165)
        Me.GrigliaRigheScad.TabIndex = 202
        Me.GrigliaRigheScad.zAbilitaCerca = True
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = "elenco scadenze selezionabili"
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSelezBluConAspRiga = True
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'CheckRaggruppo
        '
        Me.CheckRaggruppo.AutoSize = True
        Me.CheckRaggruppo.Checked = True
        Me.CheckRaggruppo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckRaggruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRaggruppo.Location = New System.Drawing.Point(13, 404)
        Me.CheckRaggruppo.Name = "CheckRaggruppo"
        Me.CheckRaggruppo.Size = New System.Drawing.Size(445, 17)
        Me.CheckRaggruppo.TabIndex = 204
        Me.CheckRaggruppo.Text = "Raggruppo nella registrazione contabile l'importo delle scadenze di ogni cliente o" &
    " fornitore"
        Me.CheckRaggruppo.UseVisualStyleBackColor = True
        '
        'LabelRegistrazioneNonNuova
        '
        Me.LabelRegistrazioneNonNuova.Location = New System.Drawing.Point(220, 23)
        Me.LabelRegistrazioneNonNuova.Name = "LabelRegistrazioneNonNuova"
        Me.LabelRegistrazioneNonNuova.Size = New System.Drawing.Size(361, 42)
        Me.LabelRegistrazioneNonNuova.TabIndex = 206
        Me.LabelRegistrazioneNonNuova.zBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelRegistrazioneNonNuova.zDimensione = BrariZa.Varie.Dimensioni.Three
        Me.LabelRegistrazioneNonNuova.zText = "si tratta di una registrazione già inserita:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non è possibile modific" &
    "are le partite slezionate"
        Me.LabelRegistrazioneNonNuova.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.ArcDoc1)
        Me.Frame5.Controls.Add(Me.FrameConti)
        Me.Frame5.Controls.Add(Me.GrigliaRigheXXX)
        Me.Frame5.Controls.Add(Me.McHelp2)
        Me.Frame5.Controls.Add(Me.Articolo)
        Me.Frame5.Controls.Add(Me.NProt)
        Me.Frame5.Controls.Add(Me.Est)
        Me.Frame5.Controls.Add(Me.CausaleArt)
        Me.Frame5.Controls.Add(Me.Data)
        Me.Frame5.Controls.Add(Me.DtDoc)
        Me.Frame5.Controls.Add(Me.NDoc)
        Me.Frame5.Controls.Add(Me.Descrizione)
        Me.Frame5.Controls.Add(Me.Anno)
        Me.Frame5.Controls.Add(Me.DaScadAP)
        Me.Frame5.Controls.Add(Me.Riva)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(4, 4)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(864, 509)
        Me.Frame5.TabIndex = 56
        Me.Frame5.zCaption = "dati intestazione"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(517, 62)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(5)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 324
        Me.ArcDoc1.TabStop = False
        '
        'FrameConti
        '
        Me.FrameConti.Controls.Add(Me.ImportoSpese)
        Me.FrameConti.Controls.Add(Me.ContoSpese)
        Me.FrameConti.Controls.Add(Me.ContoCassaBanca)
        Me.FrameConti.Controls.Add(Me.ContoArrot)
        Me.FrameConti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConti.Location = New System.Drawing.Point(15, 222)
        Me.FrameConti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConti.Name = "FrameConti"
        Me.FrameConti.Size = New System.Drawing.Size(651, 135)
        Me.FrameConti.TabIndex = 106
        Me.FrameConti.zCaption = "conti per registrazione contabile"
        Me.FrameConti.zColore = System.Drawing.Color.Transparent
        Me.FrameConti.zColoreLabel = System.Drawing.Color.Black
        Me.FrameConti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameConti.zSpessoreBordo = 1
        Me.FrameConti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameConti.zTred = False
        '
        'ImportoSpese
        '
        Me.ImportoSpese.BackColor = System.Drawing.Color.Transparent
        Me.ImportoSpese.Location = New System.Drawing.Point(11, 105)
        Me.ImportoSpese.Name = "ImportoSpese"
        Me.ImportoSpese.Size = New System.Drawing.Size(280, 23)
        Me.ImportoSpese.TabIndex = 110
        Me.ImportoSpese.Value = ""
        Me.ImportoSpese.zAllineaDx = False
        Me.ImportoSpese.zCaption = "Importo Spese"
        Me.ImportoSpese.zColoreBlu = False
        Me.ImportoSpese.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.ImportoSpese.zLunLabel = 240
        Me.ImportoSpese.zMaiuscolo = False
        Me.ImportoSpese.zMaxDecimali = -1
        Me.ImportoSpese.zMaxLength = 32767
        Me.ImportoSpese.zMultiLine = False
        Me.ImportoSpese.zNomeCampoField = ""
        Me.ImportoSpese.zNumDecimali = 2
        Me.ImportoSpese.zPriorita = 0
        Me.ImportoSpese.zRsData = ""
        Me.ImportoSpese.zTipo = GetType(Decimal)
        Me.ImportoSpese.zToolTipDescrizione = Nothing
        '
        'ContoSpese
        '
        Me.ContoSpese.BackColor = System.Drawing.Color.Transparent
        Me.ContoSpese.Location = New System.Drawing.Point(11, 76)
        Me.ContoSpese.Name = "ContoSpese"
        Me.ContoSpese.Size = New System.Drawing.Size(637, 23)
        Me.ContoSpese.TabIndex = 109
        Me.ContoSpese.Value = ""
        Me.ContoSpese.zAllineaDx = False
        Me.ContoSpese.zCaption = "Conto spese bancarie (dare)"
        Me.ContoSpese.zColoreBlu = False
        Me.ContoSpese.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.ContoSpese.zEsceAncheSeNonEsiste = False
        Me.ContoSpese.zEventoBinocolo = True
        Me.ContoSpese.zINIfile = ""
        Me.ContoSpese.zLunCod = 80
        Me.ContoSpese.zLunLabel = 240
        Me.ContoSpese.zMaiuscolo = True
        Me.ContoSpese.zMaxLength = 32767
        Me.ContoSpese.zNomeCampoDescr = "Descrizione1"
        Me.ContoSpese.zNomeCampoDescr1 = ""
        Me.ContoSpese.zNomeCampoField = ""
        Me.ContoSpese.zNomeCampoIngresso = "cod"
        Me.ContoSpese.zObbligatorio = False
        Me.ContoSpese.zOrderBy = "cod"
        Me.ContoSpese.zOrdineDescrescente = False
        Me.ContoSpese.zPriorita = 0
        Me.ContoSpese.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoSpese.zRsData = ""
        Me.ContoSpese.zSt = Nothing
        Me.ContoSpese.zTipo = GetType(String)
        Me.ContoSpese.zTitolo = "Ricerca piano dei conti"
        Me.ContoSpese.zToolTipDescrizione = Nothing
        Me.ContoSpese.zTrePt = True
        '
        'ContoCassaBanca
        '
        Me.ContoCassaBanca.BackColor = System.Drawing.Color.Transparent
        Me.ContoCassaBanca.Location = New System.Drawing.Point(11, 18)
        Me.ContoCassaBanca.Name = "ContoCassaBanca"
        Me.ContoCassaBanca.Size = New System.Drawing.Size(637, 23)
        Me.ContoCassaBanca.TabIndex = 107
        Me.ContoCassaBanca.Value = ""
        Me.ContoCassaBanca.zAllineaDx = False
        Me.ContoCassaBanca.zCaption = "Conto cassa,banca (dddaaa)"
        Me.ContoCassaBanca.zColoreBlu = False
        Me.ContoCassaBanca.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.ContoCassaBanca.zEsceAncheSeNonEsiste = False
        Me.ContoCassaBanca.zEventoBinocolo = True
        Me.ContoCassaBanca.zINIfile = ""
        Me.ContoCassaBanca.zLunCod = 80
        Me.ContoCassaBanca.zLunLabel = 240
        Me.ContoCassaBanca.zMaiuscolo = True
        Me.ContoCassaBanca.zMaxLength = 32767
        Me.ContoCassaBanca.zNomeCampoDescr = "Descrizione1"
        Me.ContoCassaBanca.zNomeCampoDescr1 = ""
        Me.ContoCassaBanca.zNomeCampoField = ""
        Me.ContoCassaBanca.zNomeCampoIngresso = "cod"
        Me.ContoCassaBanca.zObbligatorio = False
        Me.ContoCassaBanca.zOrderBy = "cod"
        Me.ContoCassaBanca.zOrdineDescrescente = False
        Me.ContoCassaBanca.zPriorita = 0
        Me.ContoCassaBanca.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoCassaBanca.zRsData = ""
        Me.ContoCassaBanca.zSt = Nothing
        Me.ContoCassaBanca.zTipo = GetType(String)
        Me.ContoCassaBanca.zTitolo = "Ricerca piano dei conti"
        Me.ContoCassaBanca.zToolTipDescrizione = Nothing
        Me.ContoCassaBanca.zTrePt = True
        '
        'ContoArrot
        '
        Me.ContoArrot.BackColor = System.Drawing.Color.Transparent
        Me.ContoArrot.Location = New System.Drawing.Point(11, 47)
        Me.ContoArrot.Name = "ContoArrot"
        Me.ContoArrot.Size = New System.Drawing.Size(637, 23)
        Me.ContoArrot.TabIndex = 108
        Me.ContoArrot.Value = ""
        Me.ContoArrot.zAllineaDx = False
        Me.ContoArrot.zCaption = "Conto arrotondamenti (dare o avere)"
        Me.ContoArrot.zColoreBlu = False
        Me.ContoArrot.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.ContoArrot.zEsceAncheSeNonEsiste = False
        Me.ContoArrot.zEventoBinocolo = True
        Me.ContoArrot.zINIfile = ""
        Me.ContoArrot.zLunCod = 80
        Me.ContoArrot.zLunLabel = 240
        Me.ContoArrot.zMaiuscolo = True
        Me.ContoArrot.zMaxLength = 32767
        Me.ContoArrot.zNomeCampoDescr = "Descrizione1"
        Me.ContoArrot.zNomeCampoDescr1 = ""
        Me.ContoArrot.zNomeCampoField = ""
        Me.ContoArrot.zNomeCampoIngresso = "cod"
        Me.ContoArrot.zObbligatorio = False
        Me.ContoArrot.zOrderBy = "cod"
        Me.ContoArrot.zOrdineDescrescente = False
        Me.ContoArrot.zPriorita = 0
        Me.ContoArrot.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoArrot.zRsData = ""
        Me.ContoArrot.zSt = Nothing
        Me.ContoArrot.zTipo = GetType(String)
        Me.ContoArrot.zTitolo = "Ricerca piano dei conti"
        Me.ContoArrot.zToolTipDescrizione = Nothing
        Me.ContoArrot.zTrePt = True
        '
        'GrigliaRigheXXX
        '
        Me.GrigliaRigheXXX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheXXX.Location = New System.Drawing.Point(15, 228)
        Me.GrigliaRigheXXX.Name = "GrigliaRigheXXX"
        Me.GrigliaRigheXXX.Size = New System.Drawing.Size(836, 129)
        Me.GrigliaRigheXXX.TabIndex = 204
        Me.GrigliaRigheXXX.zAbilitaCerca = True
        Me.GrigliaRigheXXX.zAbilitaFiltra = False
        Me.GrigliaRigheXXX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheXXX.zAlternateColor = False
        Me.GrigliaRigheXXX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheXXX.zCaption = "partite selezionate"
        Me.GrigliaRigheXXX.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheXXX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheXXX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheXXX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheXXX.ZOrderBy = Nothing
        Me.GrigliaRigheXXX.zOrdineDescrescente = False
        Me.GrigliaRigheXXX.ZRecordSource = Nothing
        Me.GrigliaRigheXXX.zSelezBluConAspRiga = True
        Me.GrigliaRigheXXX.zSpessoreBordo = 1
        Me.GrigliaRigheXXX.ZTabTemp = ""
        Me.GrigliaRigheXXX.zTred = False
        Me.GrigliaRigheXXX.zValoreIniziale = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(15, 25)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(389, 40)
        Me.McHelp2.TabIndex = 75
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.McHelp2.zFileDaAprire = "ResistrazioniPagamento-McHelp.html#DatiIntestazione"
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Enabled = False
        Me.Articolo.Location = New System.Drawing.Point(783, 12)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(75, 20)
        Me.Articolo.TabIndex = 11
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = False
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.Articolo.zLunLabel = 30
        Me.Articolo.zMaiuscolo = False
        Me.Articolo.zMaxDecimali = -1
        Me.Articolo.zMaxLength = 32767
        Me.Articolo.zMultiLine = False
        Me.Articolo.zNomeCampoField = ""
        Me.Articolo.zNumDecimali = 0
        Me.Articolo.zPriorita = 0
        Me.Articolo.zRsData = "TaInte"
        Me.Articolo.zTipo = GetType(String)
        Me.Articolo.zToolTipDescrizione = Nothing
        '
        'NProt
        '
        Me.NProt.BackColor = System.Drawing.Color.Transparent
        Me.NProt.Location = New System.Drawing.Point(15, 80)
        Me.NProt.Name = "NProt"
        Me.NProt.Size = New System.Drawing.Size(220, 23)
        Me.NProt.TabIndex = 100
        Me.NProt.Value = ""
        Me.NProt.zAllineaDx = False
        Me.NProt.zCaption = "N. Protocollo"
        Me.NProt.zColoreBlu = False
        Me.NProt.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.NProt.zLunLabel = 150
        Me.NProt.zMaiuscolo = False
        Me.NProt.zMaxDecimali = -1
        Me.NProt.zMaxLength = 32767
        Me.NProt.zMultiLine = False
        Me.NProt.zNomeCampoField = "NProt"
        Me.NProt.zNumDecimali = 0
        Me.NProt.zPriorita = 0
        Me.NProt.zRsData = "TaInte"
        Me.NProt.zTipo = GetType(String)
        Me.NProt.zToolTipDescrizione = Nothing
        '
        'Est
        '
        Me.Est.BackColor = System.Drawing.Color.Transparent
        Me.Est.Location = New System.Drawing.Point(232, 80)
        Me.Est.Name = "Est"
        Me.Est.Size = New System.Drawing.Size(40, 23)
        Me.Est.TabIndex = 101
        Me.Est.Value = ""
        Me.Est.zAllineaDx = True
        Me.Est.zCaption = "/"
        Me.Est.zColoreBlu = False
        Me.Est.zDimensione = BrariZa.Varie.Dimensioni.Two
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
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(15, 138)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(580, 23)
        Me.CausaleArt.TabIndex = 103
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 70
        Me.CausaleArt.zLunLabel = 150
        Me.CausaleArt.zMaiuscolo = True
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = "CausaleArt"
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = False
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = False
        Me.CausaleArt.zPriorita = 0
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "tainte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Inrerrogazione causali contabilii"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = True
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(15, 109)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(220, 24)
        Me.Data.TabIndex = 102
        Me.Data.Value = ""
        Me.Data.zAllineaDx = False
        Me.Data.zCaption = "Data Registrazione"
        Me.Data.zColoreBlu = False
        Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.Data.zLunLabel = 150
        Me.Data.zMaiuscolo = False
        Me.Data.zMaxDecimali = -1
        Me.Data.zMaxLength = 32767
        Me.Data.zMultiLine = False
        Me.Data.zNomeCampoField = "Dt"
        Me.Data.zNumDecimali = 0
        Me.Data.zPriorita = 0
        Me.Data.zRsData = "TaInte"
        Me.Data.zTipo = GetType(Date)
        Me.Data.zToolTipDescrizione = Nothing
        '
        'DtDoc
        '
        Me.DtDoc.BackColor = System.Drawing.Color.Transparent
        Me.DtDoc.Location = New System.Drawing.Point(15, 167)
        Me.DtDoc.Name = "DtDoc"
        Me.DtDoc.Size = New System.Drawing.Size(220, 23)
        Me.DtDoc.TabIndex = 104
        Me.DtDoc.Value = ""
        Me.DtDoc.zAllineaDx = False
        Me.DtDoc.zCaption = "Data documento"
        Me.DtDoc.zColoreBlu = False
        Me.DtDoc.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.DtDoc.zLunLabel = 150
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
        'NDoc
        '
        Me.NDoc.BackColor = System.Drawing.Color.Transparent
        Me.NDoc.Location = New System.Drawing.Point(15, 193)
        Me.NDoc.Name = "NDoc"
        Me.NDoc.Size = New System.Drawing.Size(266, 23)
        Me.NDoc.TabIndex = 105
        Me.NDoc.Value = ""
        Me.NDoc.zAllineaDx = False
        Me.NDoc.zCaption = "N. documento"
        Me.NDoc.zColoreBlu = False
        Me.NDoc.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.NDoc.zLunLabel = 150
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
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(15, 364)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(442, 54)
        Me.Descrizione.TabIndex = 111
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.Descrizione.zLunLabel = 150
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
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Enabled = False
        Me.Anno.Location = New System.Drawing.Point(757, 73)
        Me.Anno.Margin = New System.Windows.Forms.Padding(4)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(82, 20)
        Me.Anno.TabIndex = 23
        Me.Anno.Value = ""
        Me.Anno.Visible = False
        Me.Anno.zAllineaDx = True
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.One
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
        'DaScadAP
        '
        Me.DaScadAP.BackColor = System.Drawing.Color.Transparent
        Me.DaScadAP.Enabled = False
        Me.DaScadAP.Location = New System.Drawing.Point(728, 102)
        Me.DaScadAP.Name = "DaScadAP"
        Me.DaScadAP.Size = New System.Drawing.Size(111, 23)
        Me.DaScadAP.TabIndex = 74
        Me.DaScadAP.Value = ""
        Me.DaScadAP.Visible = False
        Me.DaScadAP.zAllineaDx = False
        Me.DaScadAP.zCaption = "DaScadAP"
        Me.DaScadAP.zColoreBlu = False
        Me.DaScadAP.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.DaScadAP.zLunLabel = 85
        Me.DaScadAP.zMaiuscolo = False
        Me.DaScadAP.zMaxDecimali = -1
        Me.DaScadAP.zMaxLength = 4
        Me.DaScadAP.zMultiLine = False
        Me.DaScadAP.zNomeCampoField = Nothing
        Me.DaScadAP.zNumDecimali = 2
        Me.DaScadAP.zPriorita = 0
        Me.DaScadAP.zRsData = "tainte"
        Me.DaScadAP.zTipo = GetType(String)
        Me.DaScadAP.zToolTipDescrizione = Nothing
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(728, 43)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(111, 23)
        Me.Riva.TabIndex = 68
        Me.Riva.Value = ""
        Me.Riva.Visible = False
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro iva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.Riva.zLunLabel = 85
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(905, 602)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pVerifPagamenti)
        Me.TabNuovoApri.Controls.Add(Me.Button1)
        Me.TabNuovoApri.Controls.Add(Me.Label4)
        Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.APX)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Controls.Add(Me.RIvaX)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(901, 579)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pVerifPagamenti
        '
        Me.pVerifPagamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVerifPagamenti.Location = New System.Drawing.Point(45, 545)
        Me.pVerifPagamenti.Name = "pVerifPagamenti"
        Me.pVerifPagamenti.Size = New System.Drawing.Size(214, 23)
        Me.pVerifPagamenti.TabIndex = 719
        Me.pVerifPagamenti.Text = "Test Pagamenti>scadenze>registrazioni"
        Me.pVerifPagamenti.UseVisualStyleBackColor = True
        Me.pVerifPagamenti.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(644, 510)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(181, 23)
        Me.Button1.TabIndex = 718
        Me.Button1.Text = "nuova registraz.pagam."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(51, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(316, 34)
        Me.Label4.TabIndex = 717
        Me.Label4.Text = "Questa funzione prende in considerazione solo le fatture che hanno generato le sca" &
    "denze"
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(458, 12)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 99
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, or" &
    "dini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(45, 15)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(399, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.McHelp1.zFileDaAprire = "ResistrazioniPagamento-McHelp.html"
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(901, 579)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = ""
        Me.TabInserimentoDati.zVisible = True
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(8, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(880, 548)
        Me.TabControlInserimentoDati.TabIndex = 5
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame5)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(876, 525)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati intestazione"
        Me.TabDati1.zVisible = True
        '
        'TabDati3
        '
        Me.TabDati3.Controls.Add(Me.Frame4)
        Me.TabDati3.Location = New System.Drawing.Point(2, 2)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(876, 525)
        Me.TabDati3.TabIndex = 2
        Me.TabDati3.zEnabled = True
        Me.TabDati3.zText = "registrazione contabile"
        Me.TabDati3.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.NoRegCont)
        Me.TabDati2.Controls.Add(Me.McHelp3)
        Me.TabDati2.Controls.Add(Me.Framexxx)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(876, 525)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "selezione scadenze"
        Me.TabDati2.zVisible = True
        '
        'NoRegCont
        '
        Me.NoRegCont.BackColor = System.Drawing.SystemColors.Control
        Me.NoRegCont.Location = New System.Drawing.Point(706, 30)
        Me.NoRegCont.Name = "NoRegCont"
        Me.NoRegCont.Size = New System.Drawing.Size(156, 29)
        Me.NoRegCont.TabIndex = 82
        Me.NoRegCont.Value = ""
        Me.NoRegCont.zAllineaDx = False
        Me.NoRegCont.zCaption = "forzare la chiusura partite senza creare la registrazione contabile"
        Me.NoRegCont.zColoreBlu = False
        Me.NoRegCont.zDimensione = BrariZa.Varie.Dimensioni.Five
        Me.NoRegCont.zLunLabel = 100
        Me.NoRegCont.zMaiuscolo = False
        Me.NoRegCont.zMaxDecimali = -1
        Me.NoRegCont.zMaxLength = 32767
        Me.NoRegCont.zMultiLine = False
        Me.NoRegCont.zNomeCampoField = Nothing
        Me.NoRegCont.zNumDecimali = 2
        Me.NoRegCont.zPriorita = 0
        Me.NoRegCont.zRsData = ""
        Me.NoRegCont.zTipo = GetType(Boolean)
        Me.NoRegCont.zToolTipDescrizione = Nothing
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(10, 17)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(358, 40)
        Me.McHelp3.TabIndex = 57
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Two
        Me.McHelp3.zFileDaAprire = "ResistrazioniPagamento-McHelp.html#SelezioneScadenze"
        '
        'CkNoDescrScad
        '
        Me.CkNoDescrScad.BackColor = System.Drawing.Color.Transparent
        Me.CkNoDescrScad.Location = New System.Drawing.Point(13, 426)
        Me.CkNoDescrScad.Name = "CkNoDescrScad"
        Me.CkNoDescrScad.Size = New System.Drawing.Size(316, 20)
        Me.CkNoDescrScad.TabIndex = 755
        Me.CkNoDescrScad.Value = ""
        Me.CkNoDescrScad.zAllineaDx = False
        Me.CkNoDescrScad.zCaption = "Non trasporto la descrizione scadenza su movimenti contabili"
        Me.CkNoDescrScad.zColoreBlu = False
        Me.CkNoDescrScad.zDimensione = BrariZa.Varie.Dimensioni.One
        Me.CkNoDescrScad.zLunLabel = 100
        Me.CkNoDescrScad.zMaiuscolo = False
        Me.CkNoDescrScad.zMaxDecimali = -1
        Me.CkNoDescrScad.zMaxLength = 32767
        Me.CkNoDescrScad.zMultiLine = False
        Me.CkNoDescrScad.zNomeCampoField = Nothing
        Me.CkNoDescrScad.zNumDecimali = 2
        Me.CkNoDescrScad.zPriorita = 0
        Me.CkNoDescrScad.zRsData = ""
        Me.CkNoDescrScad.zTipo = GetType(Boolean)
        Me.CkNoDescrScad.zToolTipDescrizione = Nothing
        '
        'ResistrazioniPagamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 602)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ResistrazioniPagamento"
        Me.Tag = "NOTAB"
        Me.Text = "Registrazione pagamenti tramite selezione scadenze (NI)"
        Me.Frame1.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.FrameTotali.ResumeLayout(False)
        Me.FrameRigaMov.ResumeLayout(False)
        Me.FrameControp.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Framexxx.ResumeLayout(False)
        Me.Framexxx.PerformLayout()
        Me.FrameRigaPagamento.ResumeLayout(False)
        Me.FrameRigaPagamento.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.FrameConti.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.TabDati3.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
