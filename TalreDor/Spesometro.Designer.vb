<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Spesometro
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
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Spesometro))
        Me.AnnoX = New BrariZa.Rt()
        Me.RIvaX = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.OptTutte = New System.Windows.Forms.RadioButton()
        Me.OptSoloFattureXSpesometro = New System.Windows.Forms.RadioButton()
        Me.EsportaPerWinSpesometro = New System.Windows.Forms.Button()
        Me.PVisualizzaSuGriglia = New System.Windows.Forms.Button()
        Me.PimpostaAutomaticamente = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Label15 = New BrariZa.LabelMultiLine()
        Me.Frame9 = New BrariZa.Frame()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OptPerNprot = New System.Windows.Forms.RadioButton()
        Me.OptPerCliFor = New System.Windows.Forms.RadioButton()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pElencoFattureSuGriglia = New System.Windows.Forms.Button()
        Me.Frame9.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(37, 161)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(164, 24)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccolissima
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 90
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
        Me.AnnoX.zTrePt = False
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(37, 192)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(483, 24)
        Me.RIvaX.TabIndex = 76
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Piccolissima
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 50
        Me.RIvaX.zLunLabel = 90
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
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(492, 8)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(193, 44)
        Me.CFP.TabIndex = 78
        Me.CFP.Value = ""
        Me.CFP.Visible = False
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo cliente o fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CFP.zLunLabel = 90
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(503, 12)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(392, 23)
        Me.Conto.TabIndex = 77
        Me.Conto.Value = ""
        Me.Conto.Visible = False
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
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
        Me.Conto.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(15, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(412, 40)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp1.zFileDaAprire = ""
        '
        'OptTutte
        '
        Me.OptTutte.AutoSize = True
        Me.OptTutte.Checked = True
        Me.OptTutte.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutte.Location = New System.Drawing.Point(41, 238)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.Size = New System.Drawing.Size(114, 22)
        Me.OptTutte.TabIndex = 521
        Me.OptTutte.TabStop = True
        Me.OptTutte.Text = "tutte le fatture"
        Me.OptTutte.UseVisualStyleBackColor = True
        '
        'OptSoloFattureXSpesometro
        '
        Me.OptSoloFattureXSpesometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloFattureXSpesometro.Location = New System.Drawing.Point(41, 266)
        Me.OptSoloFattureXSpesometro.Name = "OptSoloFattureXSpesometro"
        Me.OptSoloFattureXSpesometro.Size = New System.Drawing.Size(160, 60)
        Me.OptSoloFattureXSpesometro.TabIndex = 520
        Me.OptSoloFattureXSpesometro.Text = "solo fatture da inserire su spesometro"
        Me.OptSoloFattureXSpesometro.UseVisualStyleBackColor = True
        '
        'EsportaPerWinSpesometro
        '
        Me.EsportaPerWinSpesometro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaPerWinSpesometro.ForeColor = System.Drawing.Color.Blue
        Me.EsportaPerWinSpesometro.Location = New System.Drawing.Point(38, 423)
        Me.EsportaPerWinSpesometro.Name = "EsportaPerWinSpesometro"
        Me.EsportaPerWinSpesometro.Size = New System.Drawing.Size(542, 38)
        Me.EsportaPerWinSpesometro.TabIndex = 522
        Me.EsportaPerWinSpesometro.Text = "Esportazione per WinSpesometro"
        Me.EsportaPerWinSpesometro.UseVisualStyleBackColor = True
        '
        'PVisualizzaSuGriglia
        '
        Me.PVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.PVisualizzaSuGriglia.Location = New System.Drawing.Point(19, 3)
        Me.PVisualizzaSuGriglia.Name = "PVisualizzaSuGriglia"
        Me.PVisualizzaSuGriglia.Size = New System.Drawing.Size(536, 43)
        Me.PVisualizzaSuGriglia.TabIndex = 523
        Me.PVisualizzaSuGriglia.Text = "Visualizza su griglia"
        Me.PVisualizzaSuGriglia.UseVisualStyleBackColor = True
        '
        'PimpostaAutomaticamente
        '
        Me.PimpostaAutomaticamente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PimpostaAutomaticamente.ForeColor = System.Drawing.Color.Blue
        Me.PimpostaAutomaticamente.Location = New System.Drawing.Point(88, 155)
        Me.PimpostaAutomaticamente.Name = "PimpostaAutomaticamente"
        Me.PimpostaAutomaticamente.Size = New System.Drawing.Size(120, 26)
        Me.PimpostaAutomaticamente.TabIndex = 524
        Me.PimpostaAutomaticamente.Text = "Reimposta i dati"
        Me.PimpostaAutomaticamente.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(906, 91)
        Me.Label1.TabIndex = 526
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(3, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(290, 133)
        Me.Label15.TabIndex = 89
        Me.Label15.zBackColor = System.Drawing.SystemColors.Control
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Label15.zText = resources.GetString("Label15.zText")
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.PimpostaAutomaticamente)
        Me.Frame9.Controls.Add(Me.Label15)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.Location = New System.Drawing.Point(625, 161)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(296, 195)
        Me.Frame9.TabIndex = 529
        Me.Frame9.zCaption = "reimposta i dati per spesometro "
        Me.Frame9.zColore = System.Drawing.Color.Transparent
        Me.Frame9.zColoreLabel = System.Drawing.Color.Black
        Me.Frame9.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.zSpessoreBordo = 1
        Me.Frame9.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame9.zTred = False
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(157, 245)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(453, 88)
        Me.LabelMultiLine1.TabIndex = 530
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 464)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(549, 94)
        Me.Label2.TabIndex = 532
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(331, 533)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(218, 16)
        Me.Label3.TabIndex = 533
        Me.Label3.Text = "Clicca qui per saperne di piu..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OptPerNprot)
        Me.Panel1.Controls.Add(Me.OptPerCliFor)
        Me.Panel1.Controls.Add(Me.PVisualizzaSuGriglia)
        Me.Panel1.Location = New System.Drawing.Point(25, 352)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(569, 55)
        Me.Panel1.TabIndex = 534
        '
        'OptPerNprot
        '
        Me.OptPerNprot.Checked = True
        Me.OptPerNprot.Location = New System.Drawing.Point(22, 5)
        Me.OptPerNprot.Name = "OptPerNprot"
        Me.OptPerNprot.Size = New System.Drawing.Size(163, 19)
        Me.OptPerNprot.TabIndex = 1
        Me.OptPerNprot.TabStop = True
        Me.OptPerNprot.Text = "Ordinamento per N.protocollo"
        Me.OptPerNprot.UseVisualStyleBackColor = True
        '
        'OptPerCliFor
        '
        Me.OptPerCliFor.Location = New System.Drawing.Point(23, 23)
        Me.OptPerCliFor.Name = "OptPerCliFor"
        Me.OptPerCliFor.Size = New System.Drawing.Size(163, 19)
        Me.OptPerCliFor.TabIndex = 0
        Me.OptPerCliFor.TabStop = True
        Me.OptPerCliFor.Text = "Ordinamento per Soggetto"
        Me.OptPerCliFor.UseVisualStyleBackColor = True
        '
        'Stampa
        '
        Me.Stampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Strikeout), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stampa.ForeColor = System.Drawing.Color.Blue
        Me.Stampa.Location = New System.Drawing.Point(769, 358)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(107, 37)
        Me.Stampa.TabIndex = 524
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Stampa.Visible = False
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(586, 423)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(328, 48)
        Me.LabelMultiLine2.TabIndex = 535
        Me.LabelMultiLine2.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.LabelMultiLine2.zText = "Nota:  per i soggetti non residenti i dati anagrafici (cognome, stato estero nasc" & _
            "ita, ecc.) non sono disponibili e bisogna inserirli successivamente con WinSpeso" & _
            "metro"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pElencoFattureSuGriglia)
        Me.Panel2.Location = New System.Drawing.Point(404, 177)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(214, 59)
        Me.Panel2.TabIndex = 536
        '
        'pElencoFattureSuGriglia
        '
        Me.pElencoFattureSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pElencoFattureSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pElencoFattureSuGriglia.Location = New System.Drawing.Point(3, 15)
        Me.pElencoFattureSuGriglia.Name = "pElencoFattureSuGriglia"
        Me.pElencoFattureSuGriglia.Size = New System.Drawing.Size(201, 24)
        Me.pElencoFattureSuGriglia.TabIndex = 523
        Me.pElencoFattureSuGriglia.Text = "elenco fatture del registro selezionato"
        Me.pElencoFattureSuGriglia.UseVisualStyleBackColor = True
        '
        'Spesometro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(934, 590)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LabelMultiLine2)
        Me.Controls.Add(Me.Stampa)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelMultiLine1)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EsportaPerWinSpesometro)
        Me.Controls.Add(Me.OptTutte)
        Me.Controls.Add(Me.OptSoloFattureXSpesometro)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.RIvaX)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.CFP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Spesometro"
        Me.Text = "Esportazione dati per Spesometro"
        Me.Frame9.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents OptTutte As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloFattureXSpesometro As System.Windows.Forms.RadioButton
    Friend WithEvents EsportaPerWinSpesometro As System.Windows.Forms.Button
    Friend WithEvents PVisualizzaSuGriglia As System.Windows.Forms.Button
    Friend WithEvents PimpostaAutomaticamente As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Label15 As BrariZa.LabelMultiLine
    Friend WithEvents Frame9 As BrariZa.Frame
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptPerNprot As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerCliFor As System.Windows.Forms.RadioButton
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pElencoFattureSuGriglia As System.Windows.Forms.Button
End Class
