<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisGriglia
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisGriglia))
        Me.GrigliaMov = New BrariZa.GrigliaX()
        Me.TabellaPerAprireConDoppioClick = New System.Windows.Forms.Label()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PEsportaCsv = New System.Windows.Forms.Button()
        Me.RipristinaOrdinamento = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.LabelTitoloGriglia = New BrariZa.LabelMultiLine()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Filtra = New System.Windows.Forms.Button()
        Me.LabelEmailDest = New System.Windows.Forms.Label()
        Me.LabelTotali = New System.Windows.Forms.Label()
        Me.CkMantieni1310 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'GrigliaMov
        '
        Me.GrigliaMov.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.Location = New System.Drawing.Point(0, 29)
        Me.GrigliaMov.Name = "GrigliaMov"
        Me.GrigliaMov.Size = New System.Drawing.Size(1081, 520)
        Me.GrigliaMov.TabIndex = 0
        Me.GrigliaMov.zAbilitaCerca = True
        Me.GrigliaMov.zAbilitaFiltra = False
        Me.GrigliaMov.zAdattaColonneAlTitolo = True
        Me.GrigliaMov.zAlternateColor = False
        Me.GrigliaMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaMov.zCaption = ""
        Me.GrigliaMov.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrigliaMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaMov.zNomeCampoIngresso = Nothing
        Me.GrigliaMov.ZOrderBy = Nothing
        Me.GrigliaMov.zOrdineDescrescente = False
        Me.GrigliaMov.ZRecordSource = Nothing
        Me.GrigliaMov.zSelezBluConAspRiga = True
        Me.GrigliaMov.zSpessoreBordo = 0
        Me.GrigliaMov.ZTabTemp = ""
        Me.GrigliaMov.zTred = False
        Me.GrigliaMov.zValoreIniziale = Nothing
        '
        'TabellaPerAprireConDoppioClick
        '
        Me.TabellaPerAprireConDoppioClick.AutoSize = True
        Me.TabellaPerAprireConDoppioClick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabellaPerAprireConDoppioClick.Location = New System.Drawing.Point(658, 31)
        Me.TabellaPerAprireConDoppioClick.Name = "TabellaPerAprireConDoppioClick"
        Me.TabellaPerAprireConDoppioClick.Size = New System.Drawing.Size(63, 13)
        Me.TabellaPerAprireConDoppioClick.TabIndex = 335
        Me.TabellaPerAprireConDoppioClick.Text = "TabellaTmp"
        Me.TabellaPerAprireConDoppioClick.Visible = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(946, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(155, 20)
        Me.McHelp1.TabIndex = 518
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "VisualizzazioneSuGriglia.html"
        '
        'PEsportaCsv
        '
        Me.PEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEsportaCsv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PEsportaCsv.Location = New System.Drawing.Point(835, 552)
        Me.PEsportaCsv.Name = "PEsportaCsv"
        Me.PEsportaCsv.Size = New System.Drawing.Size(154, 25)
        Me.PEsportaCsv.TabIndex = 519
        Me.PEsportaCsv.Text = "esporta su file csv (xls)"
        Me.PEsportaCsv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PEsportaCsv.UseVisualStyleBackColor = True
        '
        'RipristinaOrdinamento
        '
        Me.RipristinaOrdinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RipristinaOrdinamento.Location = New System.Drawing.Point(12, 555)
        Me.RipristinaOrdinamento.Name = "RipristinaOrdinamento"
        Me.RipristinaOrdinamento.Size = New System.Drawing.Size(125, 22)
        Me.RipristinaOrdinamento.TabIndex = 520
        Me.RipristinaOrdinamento.Text = "ripristina ordinamento righe"
        Me.RipristinaOrdinamento.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pStampa.Location = New System.Drawing.Point(995, 552)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(75, 25)
        Me.pStampa.TabIndex = 522
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'LabelTitoloGriglia
        '
        Me.LabelTitoloGriglia.BackColor = System.Drawing.Color.White
        Me.LabelTitoloGriglia.ForeColor = System.Drawing.Color.Blue
        Me.LabelTitoloGriglia.Location = New System.Drawing.Point(0, 3)
        Me.LabelTitoloGriglia.Name = "LabelTitoloGriglia"
        Me.LabelTitoloGriglia.Size = New System.Drawing.Size(603, 25)
        Me.LabelTitoloGriglia.TabIndex = 523
        Me.LabelTitoloGriglia.zBackColor = System.Drawing.Color.White
        Me.LabelTitoloGriglia.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelTitoloGriglia.zText = "LabelTitoloGriglia"
        Me.LabelTitoloGriglia.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(609, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(331, 20)
        Me.Label1.TabIndex = 524
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Filtra
        '
        Me.Filtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filtra.Location = New System.Drawing.Point(143, 555)
        Me.Filtra.Name = "Filtra"
        Me.Filtra.Size = New System.Drawing.Size(117, 22)
        Me.Filtra.TabIndex = 525
        Me.Filtra.Text = "filtra testo contenuto"
        Me.Filtra.UseVisualStyleBackColor = True
        '
        'LabelEmailDest
        '
        Me.LabelEmailDest.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmailDest.Location = New System.Drawing.Point(712, 570)
        Me.LabelEmailDest.Name = "LabelEmailDest"
        Me.LabelEmailDest.Size = New System.Drawing.Size(121, 10)
        Me.LabelEmailDest.TabIndex = 526
        Me.LabelEmailDest.Text = "LabelEmailDest"
        Me.LabelEmailDest.Visible = False
        '
        'LabelTotali
        '
        Me.LabelTotali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTotali.Location = New System.Drawing.Point(266, 553)
        Me.LabelTotali.Name = "LabelTotali"
        Me.LabelTotali.Size = New System.Drawing.Size(563, 16)
        Me.LabelTotali.TabIndex = 527
        Me.LabelTotali.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CkMantieni1310
        '
        Me.CkMantieni1310.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkMantieni1310.Location = New System.Drawing.Point(787, 550)
        Me.CkMantieni1310.Name = "CkMantieni1310"
        Me.CkMantieni1310.Size = New System.Drawing.Size(54, 32)
        Me.CkMantieni1310.TabIndex = 528
        Me.CkMantieni1310.Text = "ritorno a capo"
        Me.CkMantieni1310.UseVisualStyleBackColor = True
        '
        'VisGriglia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1082, 578)
        Me.Controls.Add(Me.PEsportaCsv)
        Me.Controls.Add(Me.CkMantieni1310)
        Me.Controls.Add(Me.LabelEmailDest)
        Me.Controls.Add(Me.LabelTotali)
        Me.Controls.Add(Me.Filtra)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelTitoloGriglia)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.RipristinaOrdinamento)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.TabellaPerAprireConDoppioClick)
        Me.Controls.Add(Me.GrigliaMov)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VisGriglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "visulizzazione su griglia -"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrigliaMov As BrariZa.GrigliaX
    Friend WithEvents TabellaPerAprireConDoppioClick As System.Windows.Forms.Label
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents PEsportaCsv As System.Windows.Forms.Button
    Friend WithEvents RipristinaOrdinamento As System.Windows.Forms.Button
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents LabelTitoloGriglia As BrariZa.LabelMultiLine
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Filtra As System.Windows.Forms.Button
    Friend WithEvents LabelEmailDest As System.Windows.Forms.Label
    Friend WithEvents LabelTotali As System.Windows.Forms.Label
    Friend WithEvents CkMantieni1310 As System.Windows.Forms.CheckBox
End Class
