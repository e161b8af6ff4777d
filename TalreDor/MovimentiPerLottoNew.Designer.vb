<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerLottoNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo2")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo3")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo4")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo0", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo1", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerLottoNew))
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo2")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo3")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo4")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo0", New System.Windows.Forms.TreeNode() {TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo1", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode9})
        Me.pDettaglioCaricchScarichi = New System.Windows.Forms.Button()
        Me.pCerca = New System.Windows.Forms.Button()
        Me.GrigliaLottiUsciti = New BrariZa.GrigliaX()
        Me.GrigliaLottiEntrati = New BrariZa.GrigliaX()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pEsportaXls1 = New System.Windows.Forms.Button()
        Me.pEsportaXls2 = New System.Windows.Forms.Button()
        Me.CkAncheLottiEsauriti = New System.Windows.Forms.CheckBox()
        Me.TvTrac = New System.Windows.Forms.TreeView()
        Me.CodiceProdotto = New BrariZa.Rt()
        Me.pTvEsportaXml = New System.Windows.Forms.Button()
        Me.pTvStampaTrac = New System.Windows.Forms.Button()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.PanelParametri = New System.Windows.Forms.Panel()
        Me.Lotto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.PanelpDettaglioCaricchScarichi = New System.Windows.Forms.Panel()
        Me.Conto = New BrariZa.Rt()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.MaxLunDescr = New BrariZa.iDatiText()
        Me.TvRin = New System.Windows.Forms.TreeView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabTrac = New System.Windows.Forms.TabPage()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.LabelTrac = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.TabRin = New System.Windows.Forms.TabPage()
        Me.pTvStampaRin = New System.Windows.Forms.Button()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.PanelParametri.SuspendLayout()
        Me.PanelpDettaglioCaricchScarichi.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabTrac.SuspendLayout()
        Me.TabRin.SuspendLayout()
        Me.SuspendLayout()
        '
        'pDettaglioCaricchScarichi
        '
        Me.pDettaglioCaricchScarichi.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDettaglioCaricchScarichi.ForeColor = System.Drawing.Color.Blue
        Me.pDettaglioCaricchScarichi.Location = New System.Drawing.Point(3, 3)
        Me.pDettaglioCaricchScarichi.Name = "pDettaglioCaricchScarichi"
        Me.pDettaglioCaricchScarichi.Size = New System.Drawing.Size(148, 44)
        Me.pDettaglioCaricchScarichi.TabIndex = 722
        Me.pDettaglioCaricchScarichi.Text = "Scheda dettaglio" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "carichi e scarichi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CODICEXXX"
        Me.pDettaglioCaricchScarichi.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pDettaglioCaricchScarichi.UseVisualStyleBackColor = True
        '
        'pCerca
        '
        Me.pCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCerca.ForeColor = System.Drawing.Color.Blue
        Me.pCerca.Location = New System.Drawing.Point(504, 97)
        Me.pCerca.Name = "pCerca"
        Me.pCerca.Size = New System.Drawing.Size(133, 44)
        Me.pCerca.TabIndex = 539
        Me.pCerca.Text = "Cerca"
        Me.pCerca.UseVisualStyleBackColor = True
        '
        'GrigliaLottiUsciti
        '
        Me.GrigliaLottiUsciti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiUsciti.Location = New System.Drawing.Point(6, 22)
        Me.GrigliaLottiUsciti.Name = "GrigliaLottiUsciti"
        Me.GrigliaLottiUsciti.Size = New System.Drawing.Size(1074, 219)
        Me.GrigliaLottiUsciti.TabIndex = 537
        Me.GrigliaLottiUsciti.zAbilitaCerca = True
        Me.GrigliaLottiUsciti.zAbilitaFiltra = False
        Me.GrigliaLottiUsciti.zAdattaColonneAlTitolo = False
        Me.GrigliaLottiUsciti.zAlternateColor = False
        Me.GrigliaLottiUsciti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLottiUsciti.zCaption = ""
        Me.GrigliaLottiUsciti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLottiUsciti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiUsciti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiUsciti.zNomeCampoIngresso = Nothing
        Me.GrigliaLottiUsciti.ZOrderBy = Nothing
        Me.GrigliaLottiUsciti.zOrdineDescrescente = False
        Me.GrigliaLottiUsciti.ZRecordSource = Nothing
        Me.GrigliaLottiUsciti.zSelezBluConAspRiga = True
        Me.GrigliaLottiUsciti.zSpessoreBordo = 0
        Me.GrigliaLottiUsciti.ZTabTemp = ""
        Me.GrigliaLottiUsciti.zTred = False
        Me.GrigliaLottiUsciti.zValoreIniziale = Nothing
        '
        'GrigliaLottiEntrati
        '
        Me.GrigliaLottiEntrati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiEntrati.Location = New System.Drawing.Point(9, 21)
        Me.GrigliaLottiEntrati.Name = "GrigliaLottiEntrati"
        Me.GrigliaLottiEntrati.Size = New System.Drawing.Size(1070, 205)
        Me.GrigliaLottiEntrati.TabIndex = 535
        Me.GrigliaLottiEntrati.zAbilitaCerca = True
        Me.GrigliaLottiEntrati.zAbilitaFiltra = False
        Me.GrigliaLottiEntrati.zAdattaColonneAlTitolo = False
        Me.GrigliaLottiEntrati.zAlternateColor = False
        Me.GrigliaLottiEntrati.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLottiEntrati.zCaption = ""
        Me.GrigliaLottiEntrati.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLottiEntrati.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiEntrati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiEntrati.zNomeCampoIngresso = Nothing
        Me.GrigliaLottiEntrati.ZOrderBy = Nothing
        Me.GrigliaLottiEntrati.zOrdineDescrescente = False
        Me.GrigliaLottiEntrati.ZRecordSource = Nothing
        Me.GrigliaLottiEntrati.zSelezBluConAspRiga = True
        Me.GrigliaLottiEntrati.zSpessoreBordo = 0
        Me.GrigliaLottiEntrati.ZTabTemp = ""
        Me.GrigliaLottiEntrati.zTred = False
        Me.GrigliaLottiEntrati.zValoreIniziale = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(3, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(42, 40)
        Me.McHelp1.TabIndex = 723
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "TracciabilitaLotti.aspx"
        '
        'pEsportaXls1
        '
        Me.pEsportaXls1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls1.ForeColor = System.Drawing.Color.Blue
        Me.pEsportaXls1.Location = New System.Drawing.Point(1085, 21)
        Me.pEsportaXls1.Name = "pEsportaXls1"
        Me.pEsportaXls1.Size = New System.Drawing.Size(64, 56)
        Me.pEsportaXls1.TabIndex = 727
        Me.pEsportaXls1.Text = "esporta su file csv (xls)"
        Me.pEsportaXls1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pEsportaXls1.UseVisualStyleBackColor = True
        '
        'pEsportaXls2
        '
        Me.pEsportaXls2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls2.ForeColor = System.Drawing.Color.Blue
        Me.pEsportaXls2.Location = New System.Drawing.Point(1086, 22)
        Me.pEsportaXls2.Name = "pEsportaXls2"
        Me.pEsportaXls2.Size = New System.Drawing.Size(64, 57)
        Me.pEsportaXls2.TabIndex = 728
        Me.pEsportaXls2.Text = "esporta su file csv (xls)"
        Me.pEsportaXls2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls2.UseVisualStyleBackColor = True
        '
        'CkAncheLottiEsauriti
        '
        Me.CkAncheLottiEsauriti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAncheLottiEsauriti.Location = New System.Drawing.Point(85, 9)
        Me.CkAncheLottiEsauriti.Name = "CkAncheLottiEsauriti"
        Me.CkAncheLottiEsauriti.Size = New System.Drawing.Size(58, 25)
        Me.CkAncheLottiEsauriti.TabIndex = 731
        Me.CkAncheLottiEsauriti.Text = "anche lotti esauriti"
        Me.CkAncheLottiEsauriti.UseVisualStyleBackColor = True
        '
        'TvTrac
        '
        Me.TvTrac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TvTrac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvTrac.Location = New System.Drawing.Point(6, 256)
        Me.TvTrac.Name = "TvTrac"
        TreeNode1.Name = "Nodo2"
        TreeNode1.Text = "Nodo2"
        TreeNode2.Name = "Nodo3"
        TreeNode2.Text = "Nodo3"
        TreeNode3.Name = "Nodo4"
        TreeNode3.Text = "Nodo4"
        TreeNode4.Name = "Nodo0"
        TreeNode4.Text = "Nodo0"
        TreeNode5.Name = "Nodo1"
        TreeNode5.Text = "Nodo1"
        Me.TvTrac.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.TvTrac.ShowNodeToolTips = True
        Me.TvTrac.Size = New System.Drawing.Size(1073, 281)
        Me.TvTrac.TabIndex = 733
        '
        'CodiceProdotto
        '
        Me.CodiceProdotto.BackColor = System.Drawing.Color.Transparent
        Me.CodiceProdotto.Location = New System.Drawing.Point(51, 31)
        Me.CodiceProdotto.Name = "CodiceProdotto"
        Me.CodiceProdotto.Size = New System.Drawing.Size(586, 41)
        Me.CodiceProdotto.TabIndex = 736
        Me.CodiceProdotto.Value = ""
        Me.CodiceProdotto.zAllineaDx = False
        Me.CodiceProdotto.zCaption = "Solo codice prodotto"
        Me.CodiceProdotto.zColoreBlu = False
        Me.CodiceProdotto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodiceProdotto.zEsceAncheSeNonEsiste = False
        Me.CodiceProdotto.zEventoBinocolo = False
        Me.CodiceProdotto.zINIfile = ""
        Me.CodiceProdotto.zLunCod = 110
        Me.CodiceProdotto.zLunLabel = 80
        Me.CodiceProdotto.zMaiuscolo = True
        Me.CodiceProdotto.zMaxLength = 32767
        Me.CodiceProdotto.zNomeCampoDescr = "Descrizione"
        Me.CodiceProdotto.zNomeCampoDescr1 = ""
        Me.CodiceProdotto.zNomeCampoField = ""
        Me.CodiceProdotto.zNomeCampoIngresso = "cod"
        Me.CodiceProdotto.zObbligatorio = False
        Me.CodiceProdotto.zOrderBy = "cod"
        Me.CodiceProdotto.zOrdineDescrescente = False
        Me.CodiceProdotto.zPriorita = 0
        Me.CodiceProdotto.zRecordSource = "select * from zCodiciRiga where gestlotti=true"
        Me.CodiceProdotto.zRsData = ""
        Me.CodiceProdotto.zSt = Nothing
        Me.CodiceProdotto.zTipo = GetType(String)
        Me.CodiceProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.CodiceProdotto.zToolTipDescrizione = Nothing
        Me.CodiceProdotto.zTrePt = False
        '
        'pTvEsportaXml
        '
        Me.pTvEsportaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvEsportaXml.ForeColor = System.Drawing.Color.Blue
        Me.pTvEsportaXml.Location = New System.Drawing.Point(228, 114)
        Me.pTvEsportaXml.Name = "pTvEsportaXml"
        Me.pTvEsportaXml.Size = New System.Drawing.Size(73, 24)
        Me.pTvEsportaXml.TabIndex = 738
        Me.pTvEsportaXml.Text = "EsportaXml"
        Me.pTvEsportaXml.UseVisualStyleBackColor = True
        '
        'pTvStampaTrac
        '
        Me.pTvStampaTrac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvStampaTrac.ForeColor = System.Drawing.Color.Blue
        Me.pTvStampaTrac.Location = New System.Drawing.Point(1085, 256)
        Me.pTvStampaTrac.Name = "pTvStampaTrac"
        Me.pTvStampaTrac.Size = New System.Drawing.Size(64, 24)
        Me.pTvStampaTrac.TabIndex = 739
        Me.pTvStampaTrac.Text = "Stampa"
        Me.pTvStampaTrac.UseVisualStyleBackColor = True
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(923, 67)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(131, 58)
        Me.LabelMultiLine1.TabIndex = 740
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PanelParametri
        '
        Me.PanelParametri.Controls.Add(Me.Lotto)
        Me.PanelParametri.Controls.Add(Me.CFP)
        Me.PanelParametri.Controls.Add(Me.PanelpDettaglioCaricchScarichi)
        Me.PanelParametri.Controls.Add(Me.Conto)
        Me.PanelParametri.Controls.Add(Me.DataInizioMovMag)
        Me.PanelParametri.Controls.Add(Me.AaData)
        Me.PanelParametri.Controls.Add(Me.DaData)
        Me.PanelParametri.Controls.Add(Me.MaxLunDescr)
        Me.PanelParametri.Controls.Add(Me.McHelp1)
        Me.PanelParametri.Controls.Add(Me.pCerca)
        Me.PanelParametri.Controls.Add(Me.LabelMultiLine1)
        Me.PanelParametri.Controls.Add(Me.CodiceProdotto)
        Me.PanelParametri.Location = New System.Drawing.Point(8, 2)
        Me.PanelParametri.Name = "PanelParametri"
        Me.PanelParametri.Size = New System.Drawing.Size(1163, 149)
        Me.PanelParametri.TabIndex = 741
        '
        'Lotto
        '
        Me.Lotto.BackColor = System.Drawing.Color.Transparent
        Me.Lotto.Location = New System.Drawing.Point(51, 69)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(213, 23)
        Me.Lotto.TabIndex = 746
        Me.Lotto.Value = ""
        Me.Lotto.zAllineaDx = False
        Me.Lotto.zCaption = "Lotto"
        Me.Lotto.zColoreBlu = False
        Me.Lotto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Lotto.zEsceAncheSeNonEsiste = False
        Me.Lotto.zEventoBinocolo = False
        Me.Lotto.zINIfile = ""
        Me.Lotto.zLunCod = 110
        Me.Lotto.zLunLabel = 80
        Me.Lotto.zMaiuscolo = True
        Me.Lotto.zMaxLength = 32767
        Me.Lotto.zNomeCampoDescr = "LOTTO"
        Me.Lotto.zNomeCampoDescr1 = ""
        Me.Lotto.zNomeCampoField = "LOTTO"
        Me.Lotto.zNomeCampoIngresso = "LOTTO"
        Me.Lotto.zObbligatorio = False
        Me.Lotto.zOrderBy = ""
        Me.Lotto.zOrdineDescrescente = False
        Me.Lotto.zPriorita = 0
        Me.Lotto.zRecordSource = ""
        Me.Lotto.zRsData = ""
        Me.Lotto.zSt = Nothing
        Me.Lotto.zTipo = GetType(String)
        Me.Lotto.zTitolo = ""
        Me.Lotto.zToolTipDescrizione = Nothing
        Me.Lotto.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(51, 91)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(145, 32)
        Me.CFP.TabIndex = 747
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo cliente o fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CFP.zLunLabel = 80
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'PanelpDettaglioCaricchScarichi
        '
        Me.PanelpDettaglioCaricchScarichi.Controls.Add(Me.CkAncheLottiEsauriti)
        Me.PanelpDettaglioCaricchScarichi.Controls.Add(Me.pDettaglioCaricchScarichi)
        Me.PanelpDettaglioCaricchScarichi.Location = New System.Drawing.Point(643, 31)
        Me.PanelpDettaglioCaricchScarichi.Name = "PanelpDettaglioCaricchScarichi"
        Me.PanelpDettaglioCaricchScarichi.Size = New System.Drawing.Size(175, 57)
        Me.PanelpDettaglioCaricchScarichi.TabIndex = 749
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(197, 97)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(283, 21)
        Me.Conto.TabIndex = 748
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 50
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
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = False
        Me.DataInizioMovMag.Location = New System.Drawing.Point(287, 14)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(145, 20)
        Me.DataInizioMovMag.TabIndex = 744
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.zAllineaDx = False
        Me.DataInizioMovMag.zCaption = "data inizio mov.mag."
        Me.DataInizioMovMag.zColoreBlu = False
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Nessuna
        Me.DataInizioMovMag.zLunLabel = 100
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
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(197, 10)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(84, 24)
        Me.AaData.TabIndex = 743
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaData.zLunLabel = 20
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
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(51, 10)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(140, 24)
        Me.DaData.TabIndex = 742
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Periodo dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaData.zLunLabel = 80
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
        'MaxLunDescr
        '
        Me.MaxLunDescr.BackColor = System.Drawing.Color.Transparent
        Me.MaxLunDescr.Location = New System.Drawing.Point(51, 122)
        Me.MaxLunDescr.Name = "MaxLunDescr"
        Me.MaxLunDescr.Size = New System.Drawing.Size(101, 23)
        Me.MaxLunDescr.TabIndex = 741
        Me.MaxLunDescr.Value = ""
        Me.MaxLunDescr.zAllineaDx = False
        Me.MaxLunDescr.zCaption = "MaxLunDescr"
        Me.MaxLunDescr.zColoreBlu = False
        Me.MaxLunDescr.zDimensione = BrariZa.Varie.Dimensioni.Nessuna
        Me.MaxLunDescr.zLunLabel = 80
        Me.MaxLunDescr.zMaiuscolo = False
        Me.MaxLunDescr.zMaxDecimali = -1
        Me.MaxLunDescr.zMaxLength = 32767
        Me.MaxLunDescr.zMultiLine = False
        Me.MaxLunDescr.zNomeCampoField = Nothing
        Me.MaxLunDescr.zNumDecimali = 2
        Me.MaxLunDescr.zPriorita = 0
        Me.MaxLunDescr.zRsData = ""
        Me.MaxLunDescr.zTipo = GetType(Short)
        Me.MaxLunDescr.zToolTipDescrizione = Nothing
        '
        'TvRin
        '
        Me.TvRin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TvRin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TvRin.Location = New System.Drawing.Point(6, 264)
        Me.TvRin.Name = "TvRin"
        TreeNode6.Name = "Nodo2"
        TreeNode6.Text = "Nodo2"
        TreeNode7.Name = "Nodo3"
        TreeNode7.Text = "Nodo3"
        TreeNode8.Name = "Nodo4"
        TreeNode8.Text = "Nodo4"
        TreeNode9.Name = "Nodo0"
        TreeNode9.Text = "Nodo0"
        TreeNode10.Name = "Nodo1"
        TreeNode10.Text = "Nodo1"
        Me.TvRin.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10})
        Me.TvRin.ShowNodeToolTips = True
        Me.TvRin.Size = New System.Drawing.Size(1073, 273)
        Me.TvRin.TabIndex = 740
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabTrac)
        Me.TabControl1.Controls.Add(Me.TabRin)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 157)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1163, 576)
        Me.TabControl1.TabIndex = 743
        '
        'TabTrac
        '
        Me.TabTrac.Controls.Add(Me.Label1)
        Me.TabTrac.Controls.Add(Me.LabelTrac)
        Me.TabTrac.Controls.Add(Me.GrigliaLottiEntrati)
        Me.TabTrac.Controls.Add(Me.TvTrac)
        Me.TabTrac.Controls.Add(Me.pEsportaXls1)
        Me.TabTrac.Controls.Add(Me.pTvEsportaXml)
        Me.TabTrac.Controls.Add(Me.pTvStampaTrac)
        Me.TabTrac.Controls.Add(Me.Label2)
        Me.TabTrac.Location = New System.Drawing.Point(4, 29)
        Me.TabTrac.Name = "TabTrac"
        Me.TabTrac.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrac.Size = New System.Drawing.Size(1155, 543)
        Me.TabTrac.TabIndex = 0
        Me.TabTrac.Text = "Tracciabilità"
        Me.TabTrac.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(9, 236)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(430, 20)
        Me.Label1.TabIndex = 741
        Me.Label1.Text = "Esplosione ad albero della tracciabilità del lotto selezionato sopra"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'LabelTrac
        '
        Me.LabelTrac.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelTrac.Location = New System.Drawing.Point(9, 3)
        Me.LabelTrac.Name = "LabelTrac"
        Me.LabelTrac.Size = New System.Drawing.Size(399, 17)
        Me.LabelTrac.TabIndex = 740
        Me.LabelTrac.Text = "Elenco lotti entrati"
        Me.LabelTrac.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(669, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(333, 15)
        Me.Label2.TabIndex = 540
        Me.Label2.Text = "doppio click nella griglia sotto per esplodere ad albero la tracciabilità"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'TabRin
        '
        Me.TabRin.Controls.Add(Me.pTvStampaRin)
        Me.TabRin.Controls.Add(Me.Label5)
        Me.TabRin.Controls.Add(Me.Label4)
        Me.TabRin.Controls.Add(Me.Label3)
        Me.TabRin.Controls.Add(Me.pEsportaXls2)
        Me.TabRin.Controls.Add(Me.GrigliaLottiUsciti)
        Me.TabRin.Controls.Add(Me.TvRin)
        Me.TabRin.Location = New System.Drawing.Point(4, 29)
        Me.TabRin.Name = "TabRin"
        Me.TabRin.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRin.Size = New System.Drawing.Size(1155, 543)
        Me.TabRin.TabIndex = 1
        Me.TabRin.Text = "Rintracciabilità"
        Me.TabRin.UseVisualStyleBackColor = True
        '
        'pTvStampaRin
        '
        Me.pTvStampaRin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvStampaRin.ForeColor = System.Drawing.Color.Blue
        Me.pTvStampaRin.Location = New System.Drawing.Point(1085, 264)
        Me.pTvStampaRin.Name = "pTvStampaRin"
        Me.pTvStampaRin.Size = New System.Drawing.Size(64, 24)
        Me.pTvStampaRin.TabIndex = 744
        Me.pTvStampaRin.Text = "Stampa"
        Me.pTvStampaRin.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(6, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(430, 20)
        Me.Label5.TabIndex = 743
        Me.Label5.Text = "Esplosione ad albero della tracciabilità del lotto selezionato sopra"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(635, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(368, 16)
        Me.Label4.TabIndex = 742
        Me.Label4.Text = "doppio click nella griglia sotto per esplodere ad albero la rintracciabilità"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(6, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(399, 16)
        Me.Label3.TabIndex = 741
        Me.Label3.Text = "Elenco lotti usciti"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'MovimentiPerLottoNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1181, 736)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PanelParametri)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiPerLottoNew"
        Me.Text = "Tracciabilità LOTTI (nuovo)"
        Me.PanelParametri.ResumeLayout(False)
        Me.PanelpDettaglioCaricchScarichi.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabTrac.ResumeLayout(False)
        Me.TabRin.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents pDettaglioCaricchScarichi As System.Windows.Forms.Button
    Friend WithEvents GrigliaLottiEntrati As BrariZa.GrigliaX
    Friend WithEvents GrigliaLottiUsciti As BrariZa.GrigliaX
    Friend WithEvents NlLottoScar As ComunicazioniAEdll.iDatiX
    Friend WithEvents pCerca As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pEsportaXls1 As System.Windows.Forms.Button
    Friend WithEvents pEsportaXls2 As System.Windows.Forms.Button
    Friend WithEvents CkAncheLottiEsauriti As System.Windows.Forms.CheckBox
    Friend WithEvents TvTrac As System.Windows.Forms.TreeView
    Friend WithEvents CodiceProdotto As BrariZa.Rt
    Friend WithEvents pTvEsportaXml As System.Windows.Forms.Button
    Friend WithEvents pTvStampaTrac As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents PanelParametri As System.Windows.Forms.Panel
    Friend WithEvents TvRin As System.Windows.Forms.TreeView
    Friend WithEvents MaxLunDescr As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents Lotto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents PanelpDettaglioCaricchScarichi As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabTrac As System.Windows.Forms.TabPage
    Friend WithEvents TabRin As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents LabelTrac As BrariZa.Label
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents pTvStampaRin As System.Windows.Forms.Button
End Class
