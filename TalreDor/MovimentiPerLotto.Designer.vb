<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerLotto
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai con l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo2")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo3")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo4")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo0", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo1", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerLotto))
        Me.pVisualizzaSuGriglia = New System.Windows.Forms.Button()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.TracciaUscita = New System.Windows.Forms.Button()
        Me.GrigliaComponenti = New BrariZa.GrigliaX()
        Me.GrigliaScarichi = New BrariZa.GrigliaX()
        Me.GrigliaLotti = New BrariZa.GrigliaX()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pEsportaXls1 = New System.Windows.Forms.Button()
        Me.pEsportaXls2 = New System.Windows.Forms.Button()
        Me.pEsportaXls3 = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.CkAncheLottiEsauriti = New System.Windows.Forms.CheckBox()
        Me.TV = New System.Windows.Forms.TreeView()
        Me.CkAncheEstremi = New System.Windows.Forms.CheckBox()
        Me.CodiceProdotto = New BrariZa.Rt()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.pTvEsportaXml = New System.Windows.Forms.Button()
        Me.pTvStampa = New System.Windows.Forms.Button()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.SuspendLayout()
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(825, 3)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(186, 42)
        Me.pVisualizzaSuGriglia.TabIndex = 722
        Me.pVisualizzaSuGriglia.Text = "Scheda dettaglio" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "carichi e scarichi"
        Me.pVisualizzaSuGriglia.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(588, 366)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(350, 16)
        Me.Label4.TabIndex = 542
        Me.Label4.Text = "doppio click per vedere i dettagli della registrazione del lotto in entrata"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(651, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(287, 16)
        Me.Label2.TabIndex = 540
        Me.Label2.Text = "doppio click tracciare il lotto desiderato"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'TracciaUscita
        '
        Me.TracciaUscita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TracciaUscita.ForeColor = System.Drawing.Color.Blue
        Me.TracciaUscita.Location = New System.Drawing.Point(636, 3)
        Me.TracciaUscita.Name = "TracciaUscita"
        Me.TracciaUscita.Size = New System.Drawing.Size(133, 44)
        Me.TracciaUscita.TabIndex = 539
        Me.TracciaUscita.Text = "Traccia LOTTI"
        Me.TracciaUscita.UseVisualStyleBackColor = True
        '
        'GrigliaComponenti
        '
        Me.GrigliaComponenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaComponenti.Location = New System.Drawing.Point(21, 366)
        Me.GrigliaComponenti.Name = "GrigliaComponenti"
        Me.GrigliaComponenti.Size = New System.Drawing.Size(917, 170)
        Me.GrigliaComponenti.TabIndex = 538
        Me.GrigliaComponenti.zAbilitaFiltra = False
        Me.GrigliaComponenti.zAdattaColonneAlTitolo = False
        Me.GrigliaComponenti.zAlternateColor = False
        Me.GrigliaComponenti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaComponenti.zCaption = "Componenti utilizzat per il lotto xxxxx"
        Me.GrigliaComponenti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaComponenti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaComponenti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaComponenti.zNomeCampoIngresso = Nothing
        Me.GrigliaComponenti.ZOrderBy = Nothing
        Me.GrigliaComponenti.zOrdineDescrescente = False
        Me.GrigliaComponenti.ZRecordSource = Nothing
        Me.GrigliaComponenti.zSpessoreBordo = 0
        Me.GrigliaComponenti.ZTabTemp = ""
        Me.GrigliaComponenti.zTred = False
        Me.GrigliaComponenti.zValoreIniziale = Nothing
        '
        'GrigliaScarichi
        '
        Me.GrigliaScarichi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaScarichi.Location = New System.Drawing.Point(21, 195)
        Me.GrigliaScarichi.Name = "GrigliaScarichi"
        Me.GrigliaScarichi.Size = New System.Drawing.Size(917, 168)
        Me.GrigliaScarichi.TabIndex = 537
        Me.GrigliaScarichi.zAbilitaFiltra = False
        Me.GrigliaScarichi.zAdattaColonneAlTitolo = False
        Me.GrigliaScarichi.zAlternateColor = False
        Me.GrigliaScarichi.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaScarichi.zCaption = "Scarichi del lotto selezionato"
        Me.GrigliaScarichi.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaScarichi.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaScarichi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaScarichi.zNomeCampoIngresso = Nothing
        Me.GrigliaScarichi.ZOrderBy = Nothing
        Me.GrigliaScarichi.zOrdineDescrescente = False
        Me.GrigliaScarichi.ZRecordSource = Nothing
        Me.GrigliaScarichi.zSpessoreBordo = 0
        Me.GrigliaScarichi.ZTabTemp = ""
        Me.GrigliaScarichi.zTred = False
        Me.GrigliaScarichi.zValoreIniziale = Nothing
        '
        'GrigliaLotti
        '
        Me.GrigliaLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.Location = New System.Drawing.Point(21, 52)
        Me.GrigliaLotti.Name = "GrigliaLotti"
        Me.GrigliaLotti.Size = New System.Drawing.Size(917, 141)
        Me.GrigliaLotti.TabIndex = 535
        Me.GrigliaLotti.zAbilitaFiltra = False
        Me.GrigliaLotti.zAdattaColonneAlTitolo = False
        Me.GrigliaLotti.zAlternateColor = False
        Me.GrigliaLotti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLotti.zCaption = "Elenco lotti"
        Me.GrigliaLotti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLotti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.zNomeCampoIngresso = Nothing
        Me.GrigliaLotti.ZOrderBy = Nothing
        Me.GrigliaLotti.zOrdineDescrescente = False
        Me.GrigliaLotti.ZRecordSource = Nothing
        Me.GrigliaLotti.zSpessoreBordo = 0
        Me.GrigliaLotti.ZTabTemp = ""
        Me.GrigliaLotti.zTred = False
        Me.GrigliaLotti.zValoreIniziale = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(6, 6)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(42, 40)
        Me.McHelp1.TabIndex = 723
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "TracciabilitaLotti.aspx"
        '
        'pEsportaXls1
        '
        Me.pEsportaXls1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls1.ForeColor = System.Drawing.Color.Blue
        Me.pEsportaXls1.Location = New System.Drawing.Point(938, 119)
        Me.pEsportaXls1.Name = "pEsportaXls1"
        Me.pEsportaXls1.Size = New System.Drawing.Size(68, 57)
        Me.pEsportaXls1.TabIndex = 727
        Me.pEsportaXls1.Text = "esporta su file csv (xls)"
        Me.pEsportaXls1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls1.UseVisualStyleBackColor = True
        '
        'pEsportaXls2
        '
        Me.pEsportaXls2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls2.ForeColor = System.Drawing.Color.Blue
        Me.pEsportaXls2.Location = New System.Drawing.Point(938, 285)
        Me.pEsportaXls2.Name = "pEsportaXls2"
        Me.pEsportaXls2.Size = New System.Drawing.Size(68, 57)
        Me.pEsportaXls2.TabIndex = 728
        Me.pEsportaXls2.Text = "esporta su file csv (xls)"
        Me.pEsportaXls2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls2.UseVisualStyleBackColor = True
        '
        'pEsportaXls3
        '
        Me.pEsportaXls3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaXls3.ForeColor = System.Drawing.Color.Blue
        Me.pEsportaXls3.Location = New System.Drawing.Point(938, 458)
        Me.pEsportaXls3.Name = "pEsportaXls3"
        Me.pEsportaXls3.Size = New System.Drawing.Size(72, 57)
        Me.pEsportaXls3.TabIndex = 729
        Me.pEsportaXls3.Text = "esporta su file csv (xls)"
        Me.pEsportaXls3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaXls3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(300, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(638, 18)
        Me.Label1.TabIndex = 730
        Me.Label1.Text = "doppio click per vedere i dettagli della registrazione di scarico"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'CkAncheLottiEsauriti
        '
        Me.CkAncheLottiEsauriti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAncheLottiEsauriti.Location = New System.Drawing.Point(938, 9)
        Me.CkAncheLottiEsauriti.Name = "CkAncheLottiEsauriti"
        Me.CkAncheLottiEsauriti.Size = New System.Drawing.Size(68, 31)
        Me.CkAncheLottiEsauriti.TabIndex = 731
        Me.CkAncheLottiEsauriti.Text = "anche lotti esauriti"
        Me.CkAncheLottiEsauriti.UseVisualStyleBackColor = True
        '
        'TV
        '
        Me.TV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TV.Location = New System.Drawing.Point(21, 554)
        Me.TV.Name = "TV"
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
        Me.TV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.TV.ShowNodeToolTips = True
        Me.TV.Size = New System.Drawing.Size(917, 189)
        Me.TV.TabIndex = 733
        '
        'CkAncheEstremi
        '
        Me.CkAncheEstremi.Location = New System.Drawing.Point(944, 558)
        Me.CkAncheEstremi.Name = "CkAncheEstremi"
        Me.CkAncheEstremi.Size = New System.Drawing.Size(75, 36)
        Me.CkAncheEstremi.TabIndex = 735
        Me.CkAncheEstremi.Text = "Estremi documenti"
        Me.CkAncheEstremi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CkAncheEstremi.UseVisualStyleBackColor = True
        '
        'CodiceProdotto
        '
        Me.CodiceProdotto.BackColor = System.Drawing.Color.Transparent
        Me.CodiceProdotto.Location = New System.Drawing.Point(54, 17)
        Me.CodiceProdotto.Name = "CodiceProdotto"
        Me.CodiceProdotto.Size = New System.Drawing.Size(565, 23)
        Me.CodiceProdotto.TabIndex = 736
        Me.CodiceProdotto.Value = ""
        Me.CodiceProdotto.zAllineaDx = False
        Me.CodiceProdotto.zCaption = "Codice prodotto"
        Me.CodiceProdotto.zColoreBlu = False
        Me.CodiceProdotto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CodiceProdotto.zEsceAncheSeNonEsiste = False
        Me.CodiceProdotto.zEventoBinocolo = False
        Me.CodiceProdotto.zINIfile = ""
        Me.CodiceProdotto.zLunCod = 110
        Me.CodiceProdotto.zLunLabel = 110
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
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(30, 538)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 13)
        Me.Label3.TabIndex = 737
        Me.Label3.Text = "Rintracciabilità"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'pTvEsportaXml
        '
        Me.pTvEsportaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvEsportaXml.ForeColor = System.Drawing.Color.Blue
        Me.pTvEsportaXml.Location = New System.Drawing.Point(942, 678)
        Me.pTvEsportaXml.Name = "pTvEsportaXml"
        Me.pTvEsportaXml.Size = New System.Drawing.Size(73, 24)
        Me.pTvEsportaXml.TabIndex = 738
        Me.pTvEsportaXml.Text = "EsportaXml"
        Me.pTvEsportaXml.UseVisualStyleBackColor = True
        '
        'pTvStampa
        '
        Me.pTvStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvStampa.ForeColor = System.Drawing.Color.Blue
        Me.pTvStampa.Location = New System.Drawing.Point(942, 648)
        Me.pTvStampa.Name = "pTvStampa"
        Me.pTvStampa.Size = New System.Drawing.Size(73, 24)
        Me.pTvStampa.TabIndex = 739
        Me.pTvStampa.Text = "Stampa"
        Me.pTvStampa.UseVisualStyleBackColor = True
        Me.pTvStampa.Visible = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(301, 3)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(344, 58)
        Me.LabelMultiLine1.TabIndex = 740
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'MovimentiPerLotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 745)
        Me.Controls.Add(Me.TracciaUscita)
        Me.Controls.Add(Me.LabelMultiLine1)
        Me.Controls.Add(Me.pTvStampa)
        Me.Controls.Add(Me.pTvEsportaXml)
        Me.Controls.Add(Me.CkAncheEstremi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pEsportaXls3)
        Me.Controls.Add(Me.TV)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CodiceProdotto)
        Me.Controls.Add(Me.GrigliaComponenti)
        Me.Controls.Add(Me.CkAncheLottiEsauriti)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pEsportaXls2)
        Me.Controls.Add(Me.pEsportaXls1)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GrigliaLotti)
        Me.Controls.Add(Me.GrigliaScarichi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiPerLotto"
        Me.Text = "Tracciabilità LOTTI"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents pVisualizzaSuGriglia As System.Windows.Forms.Button
    Friend WithEvents GrigliaLotti As BrariZa.GrigliaX
    Friend WithEvents GrigliaScarichi As BrariZa.GrigliaX
    Friend WithEvents NlLottoScar As ComunicazioniAEdll.iDatiX
    Friend WithEvents GrigliaComponenti As BrariZa.GrigliaX
    Friend WithEvents TracciaUscita As System.Windows.Forms.Button
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pEsportaXls1 As System.Windows.Forms.Button
    Friend WithEvents pEsportaXls2 As System.Windows.Forms.Button
    Friend WithEvents pEsportaXls3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents CkAncheLottiEsauriti As System.Windows.Forms.CheckBox
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents CodiceProdotto As BrariZa.Rt
    Friend WithEvents CkAncheEstremi As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents pTvEsportaXml As System.Windows.Forms.Button
    Friend WithEvents pTvStampa As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
End Class
