Partial Class zOrdiniSettimanali
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zOrdiniSettimanali))
        Me.TabControl1 = New BrariZa.McTab
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Frame6 = New BrariZa.Frame
        Me.pVisualizza = New System.Windows.Forms.Button
        Me.pEsportaCsv = New System.Windows.Forms.Button
        Me.GrigliaOrdSet_r = New BrariZa.GrigliaX
        Me.Frame1 = New BrariZa.Frame
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame5 = New BrariZa.Frame
        Me.NGiorno = New BrariZa.RtCombo
        Me.pDisAttivoTemporaneo = New BrariZa.Bottone(Me.components)
        Me.pAzzeroTemporaneo = New BrariZa.Bottone(Me.components)
        Me.pAttivoTemporaneo = New BrariZa.Bottone(Me.components)
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine
        Me.Frame2 = New BrariZa.Frame
        Me.pConfermaCreazDdt = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp
        Me.Frame3 = New BrariZa.Frame
        Me.CercaOrdSett = New BrariZa.Rt
        Me.CodDestx = New BrariZa.Rt
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Contox = New BrariZa.Rt
        Me.CfpX = New BrariZa.RtCombo
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame99 = New BrariZa.Frame
        Me.pAzzeraChiusoDalAal = New System.Windows.Forms.Button
        Me.ChiusoAal = New BrariZa.iDatiText
        Me.ChiusoDal = New BrariZa.iDatiText
        Me.CodDest = New BrariZa.Rt
        Me.Conto = New BrariZa.Rt
        Me.Cfp = New BrariZa.RtCombo
        Me.Predef = New BrariZa.iDatiText
        Me.FrameRigaX = New BrariZa.Frame
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine
        Me.LabelUm = New BrariZa.Label(Me.components)
        Me.Label10 = New BrariZa.Label(Me.components)
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Ckt7 = New BrariZa.iDatiText
        Me.Ckt6 = New BrariZa.iDatiText
        Me.Ckt5 = New BrariZa.iDatiText
        Me.Ckt4 = New BrariZa.iDatiText
        Me.Ckt3 = New BrariZa.iDatiText
        Me.Ckt2 = New BrariZa.iDatiText
        Me.Qt7 = New BrariZa.iDatiText
        Me.Qt6 = New BrariZa.iDatiText
        Me.Qt5 = New BrariZa.iDatiText
        Me.Qt4 = New BrariZa.iDatiText
        Me.Qt3 = New BrariZa.iDatiText
        Me.Qt2 = New BrariZa.iDatiText
        Me.Qd7 = New BrariZa.iDatiText
        Me.Qd6 = New BrariZa.iDatiText
        Me.Qd5 = New BrariZa.iDatiText
        Me.Qd4 = New BrariZa.iDatiText
        Me.Qd3 = New BrariZa.iDatiText
        Me.Qd2 = New BrariZa.iDatiText
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Qt1 = New BrariZa.iDatiText
        Me.Ckt1 = New BrariZa.iDatiText
        Me.Qd1 = New BrariZa.iDatiText
        Me.CodiceRiga = New BrariZa.Rt
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.Posi = New BrariZa.iDatiText
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheX = New BrariZa.GrigliaX
        Me.ArcDoc1 = New BrariZa.ArcDoc
        Me.McHelp2 = New BrariZa.McHelp
        Me.Fisso = New BrariZa.iDatiText
        Me.Descrizione = New BrariZa.iDatiText
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame99.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(846, 589)
        Me.TabControl1.TabIndex = 1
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
        Me.TabNuovoApri.Controls.Add(Me.Frame6)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLine2)
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(842, 566)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.pVisualizza)
        Me.Frame6.Controls.Add(Me.pEsportaCsv)
        Me.Frame6.Controls.Add(Me.GrigliaOrdSet_r)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(36, 382)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(768, 181)
        Me.Frame6.TabIndex = 714
        Me.Frame6.zCaption = ""
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'pVisualizza
        '
        Me.pVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizza.Location = New System.Drawing.Point(4, 3)
        Me.pVisualizza.Name = "pVisualizza"
        Me.pVisualizza.Size = New System.Drawing.Size(210, 21)
        Me.pVisualizza.TabIndex = 714
        Me.pVisualizza.Text = "Visulizza/Esporta eleco ordini settimanali "
        Me.pVisualizza.UseVisualStyleBackColor = True
        '
        'pEsportaCsv
        '
        Me.pEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaCsv.Location = New System.Drawing.Point(684, 152)
        Me.pEsportaCsv.Name = "pEsportaCsv"
        Me.pEsportaCsv.Size = New System.Drawing.Size(75, 21)
        Me.pEsportaCsv.TabIndex = 713
        Me.pEsportaCsv.Text = "Esporta csv"
        Me.pEsportaCsv.UseVisualStyleBackColor = True
        '
        'GrigliaOrdSet_r
        '
        Me.GrigliaOrdSet_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaOrdSet_r.Location = New System.Drawing.Point(3, 24)
        Me.GrigliaOrdSet_r.Name = "GrigliaOrdSet_r"
        Me.GrigliaOrdSet_r.Size = New System.Drawing.Size(756, 129)
        Me.GrigliaOrdSet_r.TabIndex = 712
        Me.GrigliaOrdSet_r.Visible = False
        Me.GrigliaOrdSet_r.zAbilitaFiltra = False
        Me.GrigliaOrdSet_r.zAdattaColonneAlTitolo = False
        Me.GrigliaOrdSet_r.zAlternateColor = False
        Me.GrigliaOrdSet_r.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaOrdSet_r.zCaption = ""
        Me.GrigliaOrdSet_r.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaOrdSet_r.zFont = New System.Drawing.Font("Bahnschrift Condensed", 8.25!)
        Me.GrigliaOrdSet_r.zFontCaption = New System.Drawing.Font("Bahnschrift Condensed", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaOrdSet_r.zNomeCampoIngresso = Nothing
        Me.GrigliaOrdSet_r.ZOrderBy = Nothing
        Me.GrigliaOrdSet_r.zOrdineDescrescente = False
        Me.GrigliaOrdSet_r.ZRecordSource = Nothing
        Me.GrigliaOrdSet_r.zSpessoreBordo = 0
        Me.GrigliaOrdSet_r.ZTabTemp = ""
        Me.GrigliaOrdSet_r.zTred = False
        Me.GrigliaOrdSet_r.zValoreIniziale = Nothing
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(36, 123)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(768, 61)
        Me.Frame1.TabIndex = 3
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(13, 13)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 4
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Modifica
        Me.PNuovo.zTred = False
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.NGiorno)
        Me.Frame5.Controls.Add(Me.pDisAttivoTemporaneo)
        Me.Frame5.Controls.Add(Me.pAzzeroTemporaneo)
        Me.Frame5.Controls.Add(Me.pAttivoTemporaneo)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(36, 319)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(768, 53)
        Me.Frame5.TabIndex = 711
        Me.Frame5.zCaption = "Operazioni automatiche su tutti gli ordini inseriti"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'NGiorno
        '
        Me.NGiorno.BackColor = System.Drawing.SystemColors.Control
        Me.NGiorno.Location = New System.Drawing.Point(16, 18)
        Me.NGiorno.Name = "NGiorno"
        Me.NGiorno.Size = New System.Drawing.Size(261, 21)
        Me.NGiorno.TabIndex = 367
        Me.NGiorno.Value = ""
        Me.NGiorno.zAllineaDx = False
        Me.NGiorno.zCaption = "Selezionare il giorno (lun/dom)"
        Me.NGiorno.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.NGiorno.zLunLabel = 150
        Me.NGiorno.zNomeCampoField = ""
        Me.NGiorno.zPriorita = 0
        Me.NGiorno.zRecordSource = "SELECT Cod, Descrizione, Tipo, Fisso, id FROM Mesi WHERE Tipo = 'G'"
        Me.NGiorno.zRsData = ""
        Me.NGiorno.zT1Invisible = False
        '
        'pDisAttivoTemporaneo
        '
        Me.pDisAttivoTemporaneo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pDisAttivoTemporaneo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pDisAttivoTemporaneo.ForeColor = System.Drawing.Color.Black
        Me.pDisAttivoTemporaneo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pDisAttivoTemporaneo.Location = New System.Drawing.Point(597, 11)
        Me.pDisAttivoTemporaneo.Name = "pDisAttivoTemporaneo"
        Me.pDisAttivoTemporaneo.Size = New System.Drawing.Size(135, 34)
        Me.pDisAttivoTemporaneo.TabIndex = 366
        Me.pDisAttivoTemporaneo.Text = "Disattivo temporaneo sul giorno selezionato"
        Me.pDisAttivoTemporaneo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pDisAttivoTemporaneo.UseVisualStyleBackColor = True
        Me.pDisAttivoTemporaneo.zTipo = BrariZa.Bottone.TipiBottone.CancellaProtocolli
        Me.pDisAttivoTemporaneo.zTred = False
        '
        'pAzzeroTemporaneo
        '
        Me.pAzzeroTemporaneo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pAzzeroTemporaneo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pAzzeroTemporaneo.ForeColor = System.Drawing.Color.Black
        Me.pAzzeroTemporaneo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pAzzeroTemporaneo.Location = New System.Drawing.Point(288, 11)
        Me.pAzzeroTemporaneo.Name = "pAzzeroTemporaneo"
        Me.pAzzeroTemporaneo.Size = New System.Drawing.Size(172, 34)
        Me.pAzzeroTemporaneo.TabIndex = 365
        Me.pAzzeroTemporaneo.Text = "Azzero quantità temporanee sul giorno selezionato"
        Me.pAzzeroTemporaneo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pAzzeroTemporaneo.UseVisualStyleBackColor = True
        Me.pAzzeroTemporaneo.zTipo = BrariZa.Bottone.TipiBottone.CancellaProtocolli
        Me.pAzzeroTemporaneo.zTred = False
        '
        'pAttivoTemporaneo
        '
        Me.pAttivoTemporaneo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pAttivoTemporaneo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pAttivoTemporaneo.ForeColor = System.Drawing.Color.Black
        Me.pAttivoTemporaneo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pAttivoTemporaneo.Location = New System.Drawing.Point(466, 11)
        Me.pAttivoTemporaneo.Name = "pAttivoTemporaneo"
        Me.pAttivoTemporaneo.Size = New System.Drawing.Size(125, 34)
        Me.pAttivoTemporaneo.TabIndex = 364
        Me.pAttivoTemporaneo.Text = "Attivo temporaneo sul giorno selezionato"
        Me.pAttivoTemporaneo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pAttivoTemporaneo.UseVisualStyleBackColor = True
        Me.pAttivoTemporaneo.zTipo = BrariZa.Bottone.TipiBottone.CancellaProtocolli
        Me.pAttivoTemporaneo.zTred = False
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelMultiLine2.Location = New System.Drawing.Point(61, 18)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(321, 88)
        Me.LabelMultiLine2.TabIndex = 710
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelMultiLine2.zText = "Questa funzione consente di inserire il piano delle  quantità da consegnare giorn" & _
            "aliero al fine di generare automaticamente i documenti di trasporto." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.pConfermaCreazDdt)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(567, 77)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(326, 70)
        Me.Frame2.TabIndex = 99
        Me.Frame2.Visible = False
        Me.Frame2.zCaption = "Creazione automatica ddt"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'pConfermaCreazDdt
        '
        Me.pConfermaCreazDdt.AutoSize = True
        Me.pConfermaCreazDdt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaCreazDdt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaCreazDdt.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaCreazDdt.Image = CType(resources.GetObject("pConfermaCreazDdt.Image"), System.Drawing.Image)
        Me.pConfermaCreazDdt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaCreazDdt.Location = New System.Drawing.Point(48, 30)
        Me.pConfermaCreazDdt.Name = "pConfermaCreazDdt"
        Me.pConfermaCreazDdt.Size = New System.Drawing.Size(119, 33)
        Me.pConfermaCreazDdt.TabIndex = 602
        Me.pConfermaCreazDdt.Text = "Conferma"
        Me.pConfermaCreazDdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaCreazDdt.UseVisualStyleBackColor = True
        Me.pConfermaCreazDdt.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.pConfermaCreazDdt.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 18)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(42, 40)
        Me.McHelp1.TabIndex = 59
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp1.zFileDaAprire = "OrdiniSettimanali-McHelp.html"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.CercaOrdSett)
        Me.Frame3.Controls.Add(Me.CodDestx)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Contox)
        Me.Frame3.Controls.Add(Me.CfpX)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(36, 192)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(768, 115)
        Me.Frame3.TabIndex = 5
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'CercaOrdSett
        '
        Me.CercaOrdSett.BackColor = System.Drawing.Color.Transparent
        Me.CercaOrdSett.Location = New System.Drawing.Point(13, 9)
        Me.CercaOrdSett.Name = "CercaOrdSett"
        Me.CercaOrdSett.Size = New System.Drawing.Size(117, 40)
        Me.CercaOrdSett.TabIndex = 705
        Me.CercaOrdSett.Value = ""
        Me.CercaOrdSett.zAllineaDx = False
        Me.CercaOrdSett.zCaption = "Cerca ordine già inserito"
        Me.CercaOrdSett.zColoreBlu = False
        Me.CercaOrdSett.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CercaOrdSett.zEsceAncheSeNonEsiste = False
        Me.CercaOrdSett.zEventoBinocolo = False
        Me.CercaOrdSett.zINIfile = ""
        Me.CercaOrdSett.zLunCod = 0
        Me.CercaOrdSett.zLunLabel = 90
        Me.CercaOrdSett.zMaiuscolo = False
        Me.CercaOrdSett.zMaxLength = 32767
        Me.CercaOrdSett.zNomeCampoDescr = "CodDest"
        Me.CercaOrdSett.zNomeCampoDescr1 = ""
        Me.CercaOrdSett.zNomeCampoField = ""
        Me.CercaOrdSett.zNomeCampoIngresso = "Chiave"
        Me.CercaOrdSett.zObbligatorio = False
        Me.CercaOrdSett.zOrderBy = "Chiave"
        Me.CercaOrdSett.zOrdineDescrescente = False
        Me.CercaOrdSett.zPriorita = 0
        Me.CercaOrdSett.zRecordSource = "SELECT  * from zOrdSett"
        Me.CercaOrdSett.zRsData = ""
        Me.CercaOrdSett.zSt = Nothing
        Me.CercaOrdSett.zTipo = GetType(String)
        Me.CercaOrdSett.zTitolo = "Ordini settimanali"
        Me.CercaOrdSett.zTrePt = False
        '
        'CodDestx
        '
        Me.CodDestx.BackColor = System.Drawing.Color.Transparent
        Me.CodDestx.Location = New System.Drawing.Point(135, 31)
        Me.CodDestx.Name = "CodDestx"
        Me.CodDestx.Size = New System.Drawing.Size(468, 23)
        Me.CodDestx.TabIndex = 704
        Me.CodDestx.Value = ""
        Me.CodDestx.zAllineaDx = False
        Me.CodDestx.zCaption = "Destinazione"
        Me.CodDestx.zColoreBlu = False
        Me.CodDestx.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CodDestx.zEsceAncheSeNonEsiste = False
        Me.CodDestx.zEventoBinocolo = False
        Me.CodDestx.zINIfile = ""
        Me.CodDestx.zLunCod = 80
        Me.CodDestx.zLunLabel = 90
        Me.CodDestx.zMaiuscolo = False
        Me.CodDestx.zMaxLength = 32767
        Me.CodDestx.zNomeCampoDescr = "Indirizzo"
        Me.CodDestx.zNomeCampoDescr1 = ""
        Me.CodDestx.zNomeCampoField = ""
        Me.CodDestx.zNomeCampoIngresso = "CodDest"
        Me.CodDestx.zObbligatorio = False
        Me.CodDestx.zOrderBy = "CodDest"
        Me.CodDestx.zOrdineDescrescente = True
        Me.CodDestx.zPriorita = 0
        Me.CodDestx.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1" & _
            "=0"
        Me.CodDestx.zRsData = ""
        Me.CodDestx.zSt = Nothing
        Me.CodDestx.zTipo = GetType(String)
        Me.CodDestx.zTitolo = "Desrinazioni merce"
        Me.CodDestx.zTrePt = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(13, 66)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Contox
        '
        Me.Contox.BackColor = System.Drawing.Color.Transparent
        Me.Contox.Location = New System.Drawing.Point(225, 6)
        Me.Contox.Name = "Contox"
        Me.Contox.Size = New System.Drawing.Size(378, 23)
        Me.Contox.TabIndex = 99
        Me.Contox.Value = ""
        Me.Contox.zAllineaDx = False
        Me.Contox.zCaption = "Contox"
        Me.Contox.zColoreBlu = False
        Me.Contox.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Contox.zEsceAncheSeNonEsiste = False
        Me.Contox.zEventoBinocolo = False
        Me.Contox.zINIfile = ""
        Me.Contox.zLunCod = 80
        Me.Contox.zLunLabel = 0
        Me.Contox.zMaiuscolo = True
        Me.Contox.zMaxLength = 32767
        Me.Contox.zNomeCampoDescr = "Descrizione1"
        Me.Contox.zNomeCampoDescr1 = ""
        Me.Contox.zNomeCampoField = ""
        Me.Contox.zNomeCampoIngresso = "cod"
        Me.Contox.zObbligatorio = False
        Me.Contox.zOrderBy = "cod"
        Me.Contox.zOrdineDescrescente = False
        Me.Contox.zPriorita = 0
        Me.Contox.zRecordSource = "Select * from "
        Me.Contox.zRsData = ""
        Me.Contox.zSt = Nothing
        Me.Contox.zTipo = GetType(String)
        Me.Contox.zTitolo = ""
        Me.Contox.zTrePt = False
        '
        'CfpX
        '
        Me.CfpX.BackColor = System.Drawing.Color.Transparent
        Me.CfpX.Location = New System.Drawing.Point(136, 6)
        Me.CfpX.Name = "CfpX"
        Me.CfpX.Size = New System.Drawing.Size(88, 21)
        Me.CfpX.TabIndex = 100
        Me.CfpX.Value = ""
        Me.CfpX.zAllineaDx = False
        Me.CfpX.zCaption = "Cliente"
        Me.CfpX.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CfpX.zLunLabel = 64
        Me.CfpX.zNomeCampoField = ""
        Me.CfpX.zPriorita = 1
        Me.CfpX.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpX.zRsData = ""
        Me.CfpX.zT1Invisible = True
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(842, 566)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(747, 530)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 122
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Cancella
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
        Me.PConferma.Location = New System.Drawing.Point(655, 531)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 121
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.McTabPage1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(3, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(838, 542)
        Me.TabControlInserimentoDati.TabIndex = 120
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.McTabPage1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame99)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(834, 519)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati anagrafici"
        Me.TabDati1.zVisible = True
        '
        'Frame99
        '
        Me.Frame99.Controls.Add(Me.pAzzeraChiusoDalAal)
        Me.Frame99.Controls.Add(Me.ChiusoAal)
        Me.Frame99.Controls.Add(Me.ChiusoDal)
        Me.Frame99.Controls.Add(Me.CodDest)
        Me.Frame99.Controls.Add(Me.Conto)
        Me.Frame99.Controls.Add(Me.Cfp)
        Me.Frame99.Controls.Add(Me.Predef)
        Me.Frame99.Controls.Add(Me.FrameRigaX)
        Me.Frame99.Controls.Add(Me.PNuovaRigaX)
        Me.Frame99.Controls.Add(Me.GrigliaRigheX)
        Me.Frame99.Controls.Add(Me.ArcDoc1)
        Me.Frame99.Controls.Add(Me.McHelp2)
        Me.Frame99.Controls.Add(Me.Fisso)
        Me.Frame99.Controls.Add(Me.Descrizione)
        Me.Frame99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame99.Location = New System.Drawing.Point(4, 4)
        Me.Frame99.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame99.Name = "Frame99"
        Me.Frame99.Size = New System.Drawing.Size(828, 511)
        Me.Frame99.TabIndex = 56
        Me.Frame99.zCaption = "Dati anagrafici"
        Me.Frame99.zColore = System.Drawing.Color.Transparent
        Me.Frame99.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame99.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame99.zSpessoreBordo = 0
        Me.Frame99.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame99.zTred = False
        '
        'pAzzeraChiusoDalAal
        '
        Me.pAzzeraChiusoDalAal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAzzeraChiusoDalAal.Location = New System.Drawing.Point(743, 91)
        Me.pAzzeraChiusoDalAal.Name = "pAzzeraChiusoDalAal"
        Me.pAzzeraChiusoDalAal.Size = New System.Drawing.Size(70, 34)
        Me.pAzzeraChiusoDalAal.TabIndex = 714
        Me.pAzzeraChiusoDalAal.Text = "azzera chiuso dal al"
        Me.pAzzeraChiusoDalAal.UseVisualStyleBackColor = True
        '
        'ChiusoAal
        '
        Me.ChiusoAal.BackColor = System.Drawing.Color.Transparent
        Me.ChiusoAal.Location = New System.Drawing.Point(656, 97)
        Me.ChiusoAal.Name = "ChiusoAal"
        Me.ChiusoAal.Size = New System.Drawing.Size(81, 24)
        Me.ChiusoAal.TabIndex = 709
        Me.ChiusoAal.Value = ""
        Me.ChiusoAal.zAllineaDx = False
        Me.ChiusoAal.zCaption = "al"
        Me.ChiusoAal.zColoreBlu = False
        Me.ChiusoAal.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.ChiusoAal.zLunLabel = 20
        Me.ChiusoAal.zMaiuscolo = False
        Me.ChiusoAal.zMaxDecimali = -1
        Me.ChiusoAal.zMaxLength = 32767
        Me.ChiusoAal.zMultiLine = False
        Me.ChiusoAal.zNomeCampoField = Nothing
        Me.ChiusoAal.zNumDecimali = 2
        Me.ChiusoAal.zPriorita = 0
        Me.ChiusoAal.zRsData = "TaInte"
        Me.ChiusoAal.zTipo = GetType(Date)
        '
        'ChiusoDal
        '
        Me.ChiusoDal.BackColor = System.Drawing.Color.Transparent
        Me.ChiusoDal.Location = New System.Drawing.Point(471, 97)
        Me.ChiusoDal.Name = "ChiusoDal"
        Me.ChiusoDal.Size = New System.Drawing.Size(184, 24)
        Me.ChiusoDal.TabIndex = 708
        Me.ChiusoDal.Value = ""
        Me.ChiusoDal.zAllineaDx = False
        Me.ChiusoDal.zCaption = "Chiuso dal (non crea ddt)"
        Me.ChiusoDal.zColoreBlu = False
        Me.ChiusoDal.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.ChiusoDal.zLunLabel = 130
        Me.ChiusoDal.zMaiuscolo = False
        Me.ChiusoDal.zMaxDecimali = -1
        Me.ChiusoDal.zMaxLength = 32767
        Me.ChiusoDal.zMultiLine = False
        Me.ChiusoDal.zNomeCampoField = Nothing
        Me.ChiusoDal.zNumDecimali = 2
        Me.ChiusoDal.zPriorita = 0
        Me.ChiusoDal.zRsData = "TaInte"
        Me.ChiusoDal.zTipo = GetType(Date)
        '
        'CodDest
        '
        Me.CodDest.BackColor = System.Drawing.Color.Transparent
        Me.CodDest.Location = New System.Drawing.Point(16, 73)
        Me.CodDest.Name = "CodDest"
        Me.CodDest.Size = New System.Drawing.Size(510, 23)
        Me.CodDest.TabIndex = 707
        Me.CodDest.Value = ""
        Me.CodDest.zAllineaDx = False
        Me.CodDest.zCaption = "Destinazione"
        Me.CodDest.zColoreBlu = False
        Me.CodDest.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CodDest.zEsceAncheSeNonEsiste = False
        Me.CodDest.zEventoBinocolo = False
        Me.CodDest.zINIfile = ""
        Me.CodDest.zLunCod = 70
        Me.CodDest.zLunLabel = 95
        Me.CodDest.zMaiuscolo = False
        Me.CodDest.zMaxLength = 32767
        Me.CodDest.zNomeCampoDescr = "Indirizzo"
        Me.CodDest.zNomeCampoDescr1 = ""
        Me.CodDest.zNomeCampoField = ""
        Me.CodDest.zNomeCampoIngresso = "CodDest"
        Me.CodDest.zObbligatorio = False
        Me.CodDest.zOrderBy = "CodDest"
        Me.CodDest.zOrdineDescrescente = True
        Me.CodDest.zPriorita = 0
        Me.CodDest.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1" & _
            "=0"
        Me.CodDest.zRsData = "TaInte"
        Me.CodDest.zSt = Nothing
        Me.CodDest.zTipo = GetType(String)
        Me.CodDest.zTitolo = "Desrinazioni merce"
        Me.CodDest.zTrePt = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(112, 47)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(414, 23)
        Me.Conto.TabIndex = 705
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = "Select * from "
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = ""
        Me.Conto.zTrePt = False
        '
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(16, 49)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(91, 21)
        Me.Cfp.TabIndex = 706
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = False
        Me.Cfp.zCaption = "Cliente"
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Cfp.zLunLabel = 67
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 1
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = "TaInte"
        Me.Cfp.zT1Invisible = True
        '
        'Predef
        '
        Me.Predef.BackColor = System.Drawing.Color.Transparent
        Me.Predef.Location = New System.Drawing.Point(580, 3)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(75, 23)
        Me.Predef.TabIndex = 218
        Me.Predef.Value = ""
        Me.Predef.Visible = False
        Me.Predef.zAllineaDx = False
        Me.Predef.zCaption = "Predef"
        Me.Predef.zColoreBlu = False
        Me.Predef.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        '
        'FrameRigaX
        '
        Me.FrameRigaX.Controls.Add(Me.LabelMultiLine1)
        Me.FrameRigaX.Controls.Add(Me.LabelUm)
        Me.FrameRigaX.Controls.Add(Me.Label10)
        Me.FrameRigaX.Controls.Add(Me.Label9)
        Me.FrameRigaX.Controls.Add(Me.Label8)
        Me.FrameRigaX.Controls.Add(Me.Label7)
        Me.FrameRigaX.Controls.Add(Me.Label6)
        Me.FrameRigaX.Controls.Add(Me.Label5)
        Me.FrameRigaX.Controls.Add(Me.Label4)
        Me.FrameRigaX.Controls.Add(Me.Ckt7)
        Me.FrameRigaX.Controls.Add(Me.Ckt6)
        Me.FrameRigaX.Controls.Add(Me.Ckt5)
        Me.FrameRigaX.Controls.Add(Me.Ckt4)
        Me.FrameRigaX.Controls.Add(Me.Ckt3)
        Me.FrameRigaX.Controls.Add(Me.Ckt2)
        Me.FrameRigaX.Controls.Add(Me.Qt7)
        Me.FrameRigaX.Controls.Add(Me.Qt6)
        Me.FrameRigaX.Controls.Add(Me.Qt5)
        Me.FrameRigaX.Controls.Add(Me.Qt4)
        Me.FrameRigaX.Controls.Add(Me.Qt3)
        Me.FrameRigaX.Controls.Add(Me.Qt2)
        Me.FrameRigaX.Controls.Add(Me.Qd7)
        Me.FrameRigaX.Controls.Add(Me.Qd6)
        Me.FrameRigaX.Controls.Add(Me.Qd5)
        Me.FrameRigaX.Controls.Add(Me.Qd4)
        Me.FrameRigaX.Controls.Add(Me.Qd3)
        Me.FrameRigaX.Controls.Add(Me.Qd2)
        Me.FrameRigaX.Controls.Add(Me.Label3)
        Me.FrameRigaX.Controls.Add(Me.Label1)
        Me.FrameRigaX.Controls.Add(Me.Label2)
        Me.FrameRigaX.Controls.Add(Me.Qt1)
        Me.FrameRigaX.Controls.Add(Me.Ckt1)
        Me.FrameRigaX.Controls.Add(Me.Qd1)
        Me.FrameRigaX.Controls.Add(Me.CodiceRiga)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(16, 336)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(797, 171)
        Me.FrameRigaX.TabIndex = 60
        Me.FrameRigaX.zCaption = "Inserimento/modifica riga ordine settimanale"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelMultiLine1.Location = New System.Drawing.Point(560, 34)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(217, 89)
        Me.LabelMultiLine1.TabIndex = 711
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.LabelMultiLine1.zText = "In fase di creazione automatica ddt, se è selezionata la casella 'attiva temporane" & _
            "o' viene presa in considerazione la 'quantità temporanea' anzichè la 'quantità n" & _
            "ormale'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelUm
        '
        Me.LabelUm.AutoSize = True
        Me.LabelUm.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelUm.Location = New System.Drawing.Point(4, 51)
        Me.LabelUm.Name = "LabelUm"
        Me.LabelUm.Size = New System.Drawing.Size(58, 17)
        Me.LabelUm.TabIndex = 352
        Me.LabelUm.Text = "U.M. Kg"
        Me.LabelUm.zDimensione = BrariZa.Varie.Dimensioni.Medium
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(18, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 15)
        Me.Label10.TabIndex = 350
        Me.Label10.Text = "Attiva Temporaneo"
        Me.Label10.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label9.Location = New System.Drawing.Point(477, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 15)
        Me.Label9.TabIndex = 349
        Me.Label9.Text = "Domenica"
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label8.Location = New System.Drawing.Point(420, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 15)
        Me.Label8.TabIndex = 348
        Me.Label8.Text = "Sabato"
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(365, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 15)
        Me.Label7.TabIndex = 347
        Me.Label7.Text = "Venerdì"
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(311, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 15)
        Me.Label6.TabIndex = 346
        Me.Label6.Text = "Giovedì"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(246, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 15)
        Me.Label5.TabIndex = 345
        Me.Label5.Text = "Mercoledì"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(191, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 15)
        Me.Label4.TabIndex = 344
        Me.Label4.Text = "Martedì"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Ckt7
        '
        Me.Ckt7.BackColor = System.Drawing.Color.Transparent
        Me.Ckt7.Location = New System.Drawing.Point(480, 102)
        Me.Ckt7.Name = "Ckt7"
        Me.Ckt7.Size = New System.Drawing.Size(19, 21)
        Me.Ckt7.TabIndex = 343
        Me.Ckt7.Value = ""
        Me.Ckt7.zAllineaDx = False
        Me.Ckt7.zCaption = ""
        Me.Ckt7.zColoreBlu = False
        Me.Ckt7.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt7.zLunLabel = 0
        Me.Ckt7.zMaiuscolo = True
        Me.Ckt7.zMaxDecimali = 5
        Me.Ckt7.zMaxLength = 32767
        Me.Ckt7.zMultiLine = False
        Me.Ckt7.zNomeCampoField = ""
        Me.Ckt7.zNumDecimali = 0
        Me.Ckt7.zPriorita = 0
        Me.Ckt7.zRsData = "TaRigheX"
        Me.Ckt7.zTipo = GetType(Boolean)
        '
        'Ckt6
        '
        Me.Ckt6.BackColor = System.Drawing.Color.Transparent
        Me.Ckt6.Location = New System.Drawing.Point(423, 102)
        Me.Ckt6.Name = "Ckt6"
        Me.Ckt6.Size = New System.Drawing.Size(19, 21)
        Me.Ckt6.TabIndex = 342
        Me.Ckt6.Value = ""
        Me.Ckt6.zAllineaDx = False
        Me.Ckt6.zCaption = ""
        Me.Ckt6.zColoreBlu = False
        Me.Ckt6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt6.zLunLabel = 0
        Me.Ckt6.zMaiuscolo = True
        Me.Ckt6.zMaxDecimali = 5
        Me.Ckt6.zMaxLength = 32767
        Me.Ckt6.zMultiLine = False
        Me.Ckt6.zNomeCampoField = ""
        Me.Ckt6.zNumDecimali = 0
        Me.Ckt6.zPriorita = 0
        Me.Ckt6.zRsData = "TaRigheX"
        Me.Ckt6.zTipo = GetType(Boolean)
        '
        'Ckt5
        '
        Me.Ckt5.BackColor = System.Drawing.Color.Transparent
        Me.Ckt5.Location = New System.Drawing.Point(365, 102)
        Me.Ckt5.Name = "Ckt5"
        Me.Ckt5.Size = New System.Drawing.Size(19, 21)
        Me.Ckt5.TabIndex = 341
        Me.Ckt5.Value = ""
        Me.Ckt5.zAllineaDx = False
        Me.Ckt5.zCaption = ""
        Me.Ckt5.zColoreBlu = False
        Me.Ckt5.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt5.zLunLabel = 0
        Me.Ckt5.zMaiuscolo = True
        Me.Ckt5.zMaxDecimali = 5
        Me.Ckt5.zMaxLength = 32767
        Me.Ckt5.zMultiLine = False
        Me.Ckt5.zNomeCampoField = ""
        Me.Ckt5.zNumDecimali = 0
        Me.Ckt5.zPriorita = 0
        Me.Ckt5.zRsData = "TaRigheX"
        Me.Ckt5.zTipo = GetType(Boolean)
        '
        'Ckt4
        '
        Me.Ckt4.BackColor = System.Drawing.Color.Transparent
        Me.Ckt4.Location = New System.Drawing.Point(307, 102)
        Me.Ckt4.Name = "Ckt4"
        Me.Ckt4.Size = New System.Drawing.Size(19, 21)
        Me.Ckt4.TabIndex = 340
        Me.Ckt4.Value = ""
        Me.Ckt4.zAllineaDx = False
        Me.Ckt4.zCaption = ""
        Me.Ckt4.zColoreBlu = False
        Me.Ckt4.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt4.zLunLabel = 0
        Me.Ckt4.zMaiuscolo = True
        Me.Ckt4.zMaxDecimali = 5
        Me.Ckt4.zMaxLength = 32767
        Me.Ckt4.zMultiLine = False
        Me.Ckt4.zNomeCampoField = ""
        Me.Ckt4.zNumDecimali = 0
        Me.Ckt4.zPriorita = 0
        Me.Ckt4.zRsData = "TaRigheX"
        Me.Ckt4.zTipo = GetType(Boolean)
        '
        'Ckt3
        '
        Me.Ckt3.BackColor = System.Drawing.Color.Transparent
        Me.Ckt3.Location = New System.Drawing.Point(249, 102)
        Me.Ckt3.Name = "Ckt3"
        Me.Ckt3.Size = New System.Drawing.Size(19, 21)
        Me.Ckt3.TabIndex = 339
        Me.Ckt3.Value = ""
        Me.Ckt3.zAllineaDx = False
        Me.Ckt3.zCaption = ""
        Me.Ckt3.zColoreBlu = False
        Me.Ckt3.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt3.zLunLabel = 0
        Me.Ckt3.zMaiuscolo = True
        Me.Ckt3.zMaxDecimali = 5
        Me.Ckt3.zMaxLength = 32767
        Me.Ckt3.zMultiLine = False
        Me.Ckt3.zNomeCampoField = ""
        Me.Ckt3.zNumDecimali = 0
        Me.Ckt3.zPriorita = 0
        Me.Ckt3.zRsData = "TaRigheX"
        Me.Ckt3.zTipo = GetType(Boolean)
        '
        'Ckt2
        '
        Me.Ckt2.BackColor = System.Drawing.Color.Transparent
        Me.Ckt2.Location = New System.Drawing.Point(191, 102)
        Me.Ckt2.Name = "Ckt2"
        Me.Ckt2.Size = New System.Drawing.Size(19, 21)
        Me.Ckt2.TabIndex = 338
        Me.Ckt2.Value = ""
        Me.Ckt2.zAllineaDx = False
        Me.Ckt2.zCaption = ""
        Me.Ckt2.zColoreBlu = False
        Me.Ckt2.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt2.zLunLabel = 0
        Me.Ckt2.zMaiuscolo = True
        Me.Ckt2.zMaxDecimali = 5
        Me.Ckt2.zMaxLength = 32767
        Me.Ckt2.zMultiLine = False
        Me.Ckt2.zNomeCampoField = ""
        Me.Ckt2.zNumDecimali = 0
        Me.Ckt2.zPriorita = 0
        Me.Ckt2.zRsData = "TaRigheX"
        Me.Ckt2.zTipo = GetType(Boolean)
        '
        'Qt7
        '
        Me.Qt7.BackColor = System.Drawing.Color.Transparent
        Me.Qt7.Location = New System.Drawing.Point(480, 125)
        Me.Qt7.Name = "Qt7"
        Me.Qt7.Size = New System.Drawing.Size(52, 21)
        Me.Qt7.TabIndex = 337
        Me.Qt7.Value = ""
        Me.Qt7.zAllineaDx = False
        Me.Qt7.zCaption = "Qt7"
        Me.Qt7.zColoreBlu = False
        Me.Qt7.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt7.zLunLabel = 0
        Me.Qt7.zMaiuscolo = False
        Me.Qt7.zMaxDecimali = 5
        Me.Qt7.zMaxLength = 32767
        Me.Qt7.zMultiLine = False
        Me.Qt7.zNomeCampoField = ""
        Me.Qt7.zNumDecimali = 0
        Me.Qt7.zPriorita = 0
        Me.Qt7.zRsData = "TaRigheX"
        Me.Qt7.zTipo = GetType(String)
        '
        'Qt6
        '
        Me.Qt6.BackColor = System.Drawing.Color.Transparent
        Me.Qt6.Location = New System.Drawing.Point(423, 125)
        Me.Qt6.Name = "Qt6"
        Me.Qt6.Size = New System.Drawing.Size(52, 21)
        Me.Qt6.TabIndex = 336
        Me.Qt6.Value = ""
        Me.Qt6.zAllineaDx = False
        Me.Qt6.zCaption = "Qt6"
        Me.Qt6.zColoreBlu = False
        Me.Qt6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt6.zLunLabel = 0
        Me.Qt6.zMaiuscolo = False
        Me.Qt6.zMaxDecimali = 5
        Me.Qt6.zMaxLength = 32767
        Me.Qt6.zMultiLine = False
        Me.Qt6.zNomeCampoField = ""
        Me.Qt6.zNumDecimali = 0
        Me.Qt6.zPriorita = 0
        Me.Qt6.zRsData = "TaRigheX"
        Me.Qt6.zTipo = GetType(String)
        '
        'Qt5
        '
        Me.Qt5.BackColor = System.Drawing.Color.Transparent
        Me.Qt5.Location = New System.Drawing.Point(365, 125)
        Me.Qt5.Name = "Qt5"
        Me.Qt5.Size = New System.Drawing.Size(52, 21)
        Me.Qt5.TabIndex = 335
        Me.Qt5.Value = ""
        Me.Qt5.zAllineaDx = False
        Me.Qt5.zCaption = "Qt5"
        Me.Qt5.zColoreBlu = False
        Me.Qt5.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt5.zLunLabel = 0
        Me.Qt5.zMaiuscolo = False
        Me.Qt5.zMaxDecimali = 5
        Me.Qt5.zMaxLength = 32767
        Me.Qt5.zMultiLine = False
        Me.Qt5.zNomeCampoField = ""
        Me.Qt5.zNumDecimali = 0
        Me.Qt5.zPriorita = 0
        Me.Qt5.zRsData = "TaRigheX"
        Me.Qt5.zTipo = GetType(String)
        '
        'Qt4
        '
        Me.Qt4.BackColor = System.Drawing.Color.Transparent
        Me.Qt4.Location = New System.Drawing.Point(307, 125)
        Me.Qt4.Name = "Qt4"
        Me.Qt4.Size = New System.Drawing.Size(52, 21)
        Me.Qt4.TabIndex = 334
        Me.Qt4.Value = ""
        Me.Qt4.zAllineaDx = False
        Me.Qt4.zCaption = "Qt4"
        Me.Qt4.zColoreBlu = False
        Me.Qt4.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt4.zLunLabel = 0
        Me.Qt4.zMaiuscolo = False
        Me.Qt4.zMaxDecimali = 5
        Me.Qt4.zMaxLength = 32767
        Me.Qt4.zMultiLine = False
        Me.Qt4.zNomeCampoField = ""
        Me.Qt4.zNumDecimali = 0
        Me.Qt4.zPriorita = 0
        Me.Qt4.zRsData = "TaRigheX"
        Me.Qt4.zTipo = GetType(String)
        '
        'Qt3
        '
        Me.Qt3.BackColor = System.Drawing.Color.Transparent
        Me.Qt3.Location = New System.Drawing.Point(249, 125)
        Me.Qt3.Name = "Qt3"
        Me.Qt3.Size = New System.Drawing.Size(52, 21)
        Me.Qt3.TabIndex = 333
        Me.Qt3.Value = ""
        Me.Qt3.zAllineaDx = False
        Me.Qt3.zCaption = "Qt3"
        Me.Qt3.zColoreBlu = False
        Me.Qt3.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt3.zLunLabel = 0
        Me.Qt3.zMaiuscolo = False
        Me.Qt3.zMaxDecimali = 5
        Me.Qt3.zMaxLength = 32767
        Me.Qt3.zMultiLine = False
        Me.Qt3.zNomeCampoField = ""
        Me.Qt3.zNumDecimali = 0
        Me.Qt3.zPriorita = 0
        Me.Qt3.zRsData = "TaRigheX"
        Me.Qt3.zTipo = GetType(String)
        '
        'Qt2
        '
        Me.Qt2.BackColor = System.Drawing.Color.Transparent
        Me.Qt2.Location = New System.Drawing.Point(191, 125)
        Me.Qt2.Name = "Qt2"
        Me.Qt2.Size = New System.Drawing.Size(52, 21)
        Me.Qt2.TabIndex = 332
        Me.Qt2.Value = ""
        Me.Qt2.zAllineaDx = False
        Me.Qt2.zCaption = "Qd2"
        Me.Qt2.zColoreBlu = False
        Me.Qt2.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt2.zLunLabel = 0
        Me.Qt2.zMaiuscolo = False
        Me.Qt2.zMaxDecimali = 5
        Me.Qt2.zMaxLength = 32767
        Me.Qt2.zMultiLine = False
        Me.Qt2.zNomeCampoField = ""
        Me.Qt2.zNumDecimali = 0
        Me.Qt2.zPriorita = 0
        Me.Qt2.zRsData = "TaRigheX"
        Me.Qt2.zTipo = GetType(String)
        '
        'Qd7
        '
        Me.Qd7.BackColor = System.Drawing.Color.Transparent
        Me.Qd7.Location = New System.Drawing.Point(480, 75)
        Me.Qd7.Name = "Qd7"
        Me.Qd7.Size = New System.Drawing.Size(52, 21)
        Me.Qd7.TabIndex = 331
        Me.Qd7.Value = ""
        Me.Qd7.zAllineaDx = False
        Me.Qd7.zCaption = "Qd7"
        Me.Qd7.zColoreBlu = False
        Me.Qd7.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd7.zLunLabel = 0
        Me.Qd7.zMaiuscolo = False
        Me.Qd7.zMaxDecimali = 5
        Me.Qd7.zMaxLength = 32767
        Me.Qd7.zMultiLine = False
        Me.Qd7.zNomeCampoField = ""
        Me.Qd7.zNumDecimali = 0
        Me.Qd7.zPriorita = 0
        Me.Qd7.zRsData = "TaRigheX"
        Me.Qd7.zTipo = GetType(String)
        '
        'Qd6
        '
        Me.Qd6.BackColor = System.Drawing.Color.Transparent
        Me.Qd6.Location = New System.Drawing.Point(423, 75)
        Me.Qd6.Name = "Qd6"
        Me.Qd6.Size = New System.Drawing.Size(52, 21)
        Me.Qd6.TabIndex = 330
        Me.Qd6.Value = ""
        Me.Qd6.zAllineaDx = False
        Me.Qd6.zCaption = "Qd6"
        Me.Qd6.zColoreBlu = False
        Me.Qd6.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd6.zLunLabel = 0
        Me.Qd6.zMaiuscolo = False
        Me.Qd6.zMaxDecimali = 5
        Me.Qd6.zMaxLength = 32767
        Me.Qd6.zMultiLine = False
        Me.Qd6.zNomeCampoField = ""
        Me.Qd6.zNumDecimali = 0
        Me.Qd6.zPriorita = 0
        Me.Qd6.zRsData = "TaRigheX"
        Me.Qd6.zTipo = GetType(String)
        '
        'Qd5
        '
        Me.Qd5.BackColor = System.Drawing.Color.Transparent
        Me.Qd5.Location = New System.Drawing.Point(365, 75)
        Me.Qd5.Name = "Qd5"
        Me.Qd5.Size = New System.Drawing.Size(52, 21)
        Me.Qd5.TabIndex = 329
        Me.Qd5.Value = ""
        Me.Qd5.zAllineaDx = False
        Me.Qd5.zCaption = "Qd5"
        Me.Qd5.zColoreBlu = False
        Me.Qd5.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd5.zLunLabel = 0
        Me.Qd5.zMaiuscolo = False
        Me.Qd5.zMaxDecimali = 5
        Me.Qd5.zMaxLength = 32767
        Me.Qd5.zMultiLine = False
        Me.Qd5.zNomeCampoField = ""
        Me.Qd5.zNumDecimali = 0
        Me.Qd5.zPriorita = 0
        Me.Qd5.zRsData = "TaRigheX"
        Me.Qd5.zTipo = GetType(String)
        '
        'Qd4
        '
        Me.Qd4.BackColor = System.Drawing.Color.Transparent
        Me.Qd4.Location = New System.Drawing.Point(307, 75)
        Me.Qd4.Name = "Qd4"
        Me.Qd4.Size = New System.Drawing.Size(52, 21)
        Me.Qd4.TabIndex = 328
        Me.Qd4.Value = ""
        Me.Qd4.zAllineaDx = False
        Me.Qd4.zCaption = "Qd4"
        Me.Qd4.zColoreBlu = False
        Me.Qd4.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd4.zLunLabel = 0
        Me.Qd4.zMaiuscolo = False
        Me.Qd4.zMaxDecimali = 5
        Me.Qd4.zMaxLength = 32767
        Me.Qd4.zMultiLine = False
        Me.Qd4.zNomeCampoField = ""
        Me.Qd4.zNumDecimali = 0
        Me.Qd4.zPriorita = 0
        Me.Qd4.zRsData = "TaRigheX"
        Me.Qd4.zTipo = GetType(String)
        '
        'Qd3
        '
        Me.Qd3.BackColor = System.Drawing.Color.Transparent
        Me.Qd3.Location = New System.Drawing.Point(249, 75)
        Me.Qd3.Name = "Qd3"
        Me.Qd3.Size = New System.Drawing.Size(52, 21)
        Me.Qd3.TabIndex = 327
        Me.Qd3.Value = ""
        Me.Qd3.zAllineaDx = False
        Me.Qd3.zCaption = "Qd3"
        Me.Qd3.zColoreBlu = False
        Me.Qd3.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd3.zLunLabel = 0
        Me.Qd3.zMaiuscolo = False
        Me.Qd3.zMaxDecimali = 5
        Me.Qd3.zMaxLength = 32767
        Me.Qd3.zMultiLine = False
        Me.Qd3.zNomeCampoField = ""
        Me.Qd3.zNumDecimali = 0
        Me.Qd3.zPriorita = 0
        Me.Qd3.zRsData = "TaRigheX"
        Me.Qd3.zTipo = GetType(String)
        '
        'Qd2
        '
        Me.Qd2.BackColor = System.Drawing.Color.Transparent
        Me.Qd2.Location = New System.Drawing.Point(191, 75)
        Me.Qd2.Name = "Qd2"
        Me.Qd2.Size = New System.Drawing.Size(52, 21)
        Me.Qd2.TabIndex = 326
        Me.Qd2.Value = ""
        Me.Qd2.zAllineaDx = False
        Me.Qd2.zCaption = "Qd2"
        Me.Qd2.zColoreBlu = False
        Me.Qd2.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd2.zLunLabel = 0
        Me.Qd2.zMaiuscolo = False
        Me.Qd2.zMaxDecimali = 5
        Me.Qd2.zMaxLength = 32767
        Me.Qd2.zMultiLine = False
        Me.Qd2.zNomeCampoField = ""
        Me.Qd2.zNumDecimali = 0
        Me.Qd2.zPriorita = 0
        Me.Qd2.zRsData = "TaRigheX"
        Me.Qd2.zTipo = GetType(String)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(4, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 15)
        Me.Label3.TabIndex = 325
        Me.Label3.Text = "Quantità temporanea"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.Location = New System.Drawing.Point(25, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 15)
        Me.Label1.TabIndex = 324
        Me.Label1.Text = "Quantità normale"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(130, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 323
        Me.Label2.Text = "Lunedì"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Qt1
        '
        Me.Qt1.BackColor = System.Drawing.Color.Transparent
        Me.Qt1.Location = New System.Drawing.Point(133, 125)
        Me.Qt1.Name = "Qt1"
        Me.Qt1.Size = New System.Drawing.Size(52, 21)
        Me.Qt1.TabIndex = 321
        Me.Qt1.Value = ""
        Me.Qt1.zAllineaDx = False
        Me.Qt1.zCaption = "Qt1"
        Me.Qt1.zColoreBlu = False
        Me.Qt1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qt1.zLunLabel = 0
        Me.Qt1.zMaiuscolo = False
        Me.Qt1.zMaxDecimali = 5
        Me.Qt1.zMaxLength = 32767
        Me.Qt1.zMultiLine = False
        Me.Qt1.zNomeCampoField = ""
        Me.Qt1.zNumDecimali = 0
        Me.Qt1.zPriorita = 0
        Me.Qt1.zRsData = "TaRigheX"
        Me.Qt1.zTipo = GetType(String)
        '
        'Ckt1
        '
        Me.Ckt1.BackColor = System.Drawing.Color.Transparent
        Me.Ckt1.Location = New System.Drawing.Point(133, 102)
        Me.Ckt1.Name = "Ckt1"
        Me.Ckt1.Size = New System.Drawing.Size(19, 21)
        Me.Ckt1.TabIndex = 320
        Me.Ckt1.Value = ""
        Me.Ckt1.zAllineaDx = False
        Me.Ckt1.zCaption = ""
        Me.Ckt1.zColoreBlu = False
        Me.Ckt1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Ckt1.zLunLabel = 0
        Me.Ckt1.zMaiuscolo = True
        Me.Ckt1.zMaxDecimali = 5
        Me.Ckt1.zMaxLength = 32767
        Me.Ckt1.zMultiLine = False
        Me.Ckt1.zNomeCampoField = ""
        Me.Ckt1.zNumDecimali = 0
        Me.Ckt1.zPriorita = 0
        Me.Ckt1.zRsData = "TaRigheX"
        Me.Ckt1.zTipo = GetType(Boolean)
        '
        'Qd1
        '
        Me.Qd1.BackColor = System.Drawing.Color.Transparent
        Me.Qd1.Location = New System.Drawing.Point(133, 75)
        Me.Qd1.Name = "Qd1"
        Me.Qd1.Size = New System.Drawing.Size(52, 21)
        Me.Qd1.TabIndex = 319
        Me.Qd1.Value = ""
        Me.Qd1.zAllineaDx = False
        Me.Qd1.zCaption = "Qd1"
        Me.Qd1.zColoreBlu = False
        Me.Qd1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.Qd1.zLunLabel = 0
        Me.Qd1.zMaiuscolo = False
        Me.Qd1.zMaxDecimali = 5
        Me.Qd1.zMaxLength = 32767
        Me.Qd1.zMultiLine = False
        Me.Qd1.zNomeCampoField = ""
        Me.Qd1.zNumDecimali = 0
        Me.Qd1.zPriorita = 0
        Me.Qd1.zRsData = "TaRigheX"
        Me.Qd1.zTipo = GetType(String)
        '
        'CodiceRiga
        '
        Me.CodiceRiga.BackColor = System.Drawing.Color.Transparent
        Me.CodiceRiga.Location = New System.Drawing.Point(7, 21)
        Me.CodiceRiga.Name = "CodiceRiga"
        Me.CodiceRiga.Size = New System.Drawing.Size(547, 23)
        Me.CodiceRiga.TabIndex = 317
        Me.CodiceRiga.Value = ""
        Me.CodiceRiga.zAllineaDx = False
        Me.CodiceRiga.zCaption = "Codice"
        Me.CodiceRiga.zColoreBlu = False
        Me.CodiceRiga.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CodiceRiga.zEsceAncheSeNonEsiste = False
        Me.CodiceRiga.zEventoBinocolo = False
        Me.CodiceRiga.zINIfile = ""
        Me.CodiceRiga.zLunCod = 100
        Me.CodiceRiga.zLunLabel = 0
        Me.CodiceRiga.zMaiuscolo = True
        Me.CodiceRiga.zMaxLength = 32767
        Me.CodiceRiga.zNomeCampoDescr = "descrizione"
        Me.CodiceRiga.zNomeCampoDescr1 = ""
        Me.CodiceRiga.zNomeCampoField = ""
        Me.CodiceRiga.zNomeCampoIngresso = "Cod"
        Me.CodiceRiga.zObbligatorio = False
        Me.CodiceRiga.zOrderBy = "Cod"
        Me.CodiceRiga.zOrdineDescrescente = False
        Me.CodiceRiga.zPriorita = 0
        Me.CodiceRiga.zRecordSource = "Select * from zCodiciRiga"
        Me.CodiceRiga.zRsData = "TaRigheX"
        Me.CodiceRiga.zSt = Nothing
        Me.CodiceRiga.zTipo = Nothing
        Me.CodiceRiga.zTitolo = "Ricerca prodotti e servizi per fatturazione"
        Me.CodiceRiga.zTrePt = True
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(655, 141)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(70, 27)
        Me.pEliminaRigaX.TabIndex = 41
        Me.pEliminaRigaX.Text = "Elimina indirizzo"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.CancellaRiga
        Me.pEliminaRigaX.zTred = False
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(550, 143)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(99, 25)
        Me.PConfermaRigaX.TabIndex = 40
        Me.PConfermaRigaX.Text = "Conferma indirizzo"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.ConfermaRiga
        Me.PConfermaRigaX.zTred = False
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(695, 10)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(32, 20)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheX"
        Me.Posi.zTipo = GetType(String)
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.AutoSize = True
        Me.PNuovaRigaX.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(21, 357)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(64, 27)
        Me.PNuovaRigaX.TabIndex = 39
        Me.PNuovaRigaX.Text = "Nuovo"
        Me.PNuovaRigaX.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovaRigaX.zTred = False
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(21, 130)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(797, 198)
        Me.GrigliaRigheX.TabIndex = 41
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Bahnschrift Condensed", 8.25!)
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Bahnschrift Condensed", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = Nothing
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSpessoreBordo = 0
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'ArcDoc1
        '
        Me.ArcDoc1.BackgroundImage = CType(resources.GetObject("ArcDoc1.BackgroundImage"), System.Drawing.Image)
        Me.ArcDoc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ArcDoc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ArcDoc1.Location = New System.Drawing.Point(759, 13)
        Me.ArcDoc1.Margin = New System.Windows.Forms.Padding(87, 39, 87, 39)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(54, 54)
        Me.ArcDoc1.TabIndex = 213
        Me.ArcDoc1.TabStop = False
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(3, 13)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(142, 30)
        Me.McHelp2.TabIndex = 120
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.McHelp2.zFileDaAprire = "OrdiniSettimanali-McHelp.html"
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(651, 3)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 70
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(16, 97)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(401, 24)
        Me.Descrizione.TabIndex = 101
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Nota"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Descrizione.zLunLabel = 95
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        '
        'McTabPage1
        '
        Me.McTabPage1.Location = New System.Drawing.Point(2, 2)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(834, 519)
        Me.McTabPage1.TabIndex = 2
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "xxx"
        Me.McTabPage1.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(834, 519)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "xxx"
        Me.TabDati2.zVisible = True
        '
        'zOrdiniSettimanali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 604)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "zOrdiniSettimanali"
        Me.Text = "OrdiniSettimanali"
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame99.ResumeLayout(False)
        Me.Frame99.PerformLayout()
        Me.FrameRigaX.ResumeLayout(False)
        Me.FrameRigaX.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
