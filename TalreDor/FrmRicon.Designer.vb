<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRicon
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRicon))
        Me.PEsportaCsv = New System.Windows.Forms.Button()
        Me.RipristinaOrdinamento = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.Filtra = New System.Windows.Forms.Button()
        Me.NomeFileDaBanca = New System.Windows.Forms.Label()
        Me.pSelezioneFile = New System.Windows.Forms.Button()
        Me.CkAzzeroRicon = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabImporta = New System.Windows.Forms.TabPage()
        Me.TabCollegaMovimenti = New System.Windows.Forms.TabPage()
        Me.pEliminoCollegamenti = New System.Windows.Forms.Button()
        Me.pCollegaRegistrazioni = New System.Windows.Forms.Button()
        Me.LabelAvanzamento = New System.Windows.Forms.Label()
        Me.pRefresh = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelDescrConto = New System.Windows.Forms.Label()
        Me.ContoPdC = New BrariZa.Rt()
        Me.GrigliaRicon = New BrariZa.GrigliaX()
        Me.pCollega = New System.Windows.Forms.Button()
        Me.LbTotSel = New System.Windows.Forms.Label()
        Me.Lb99 = New System.Windows.Forms.Label()
        Me.CkSelezMultipla = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabImporta.SuspendLayout()
        Me.TabCollegaMovimenti.SuspendLayout()
        Me.SuspendLayout()
        '
        'PEsportaCsv
        '
        Me.PEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEsportaCsv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PEsportaCsv.Location = New System.Drawing.Point(786, 434)
        Me.PEsportaCsv.Name = "PEsportaCsv"
        Me.PEsportaCsv.Size = New System.Drawing.Size(154, 25)
        Me.PEsportaCsv.TabIndex = 519
        Me.PEsportaCsv.Text = "esporta su file csv (xls)"
        Me.PEsportaCsv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PEsportaCsv.UseVisualStyleBackColor = True
        Me.PEsportaCsv.Visible = False
        '
        'RipristinaOrdinamento
        '
        Me.RipristinaOrdinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RipristinaOrdinamento.Location = New System.Drawing.Point(815, 404)
        Me.RipristinaOrdinamento.Name = "RipristinaOrdinamento"
        Me.RipristinaOrdinamento.Size = New System.Drawing.Size(125, 22)
        Me.RipristinaOrdinamento.TabIndex = 520
        Me.RipristinaOrdinamento.Text = "ripristina ordinamento righe"
        Me.RipristinaOrdinamento.UseVisualStyleBackColor = True
        Me.RipristinaOrdinamento.Visible = False
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pStampa.Location = New System.Drawing.Point(883, 434)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(75, 25)
        Me.pStampa.TabIndex = 522
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.Visible = False
        '
        'Filtra
        '
        Me.Filtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filtra.Location = New System.Drawing.Point(823, 419)
        Me.Filtra.Name = "Filtra"
        Me.Filtra.Size = New System.Drawing.Size(117, 22)
        Me.Filtra.TabIndex = 525
        Me.Filtra.Text = "filtra testo contenuto"
        Me.Filtra.UseVisualStyleBackColor = True
        Me.Filtra.Visible = False
        '
        'NomeFileDaBanca
        '
        Me.NomeFileDaBanca.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NomeFileDaBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeFileDaBanca.Location = New System.Drawing.Point(227, 7)
        Me.NomeFileDaBanca.Name = "NomeFileDaBanca"
        Me.NomeFileDaBanca.Size = New System.Drawing.Size(328, 29)
        Me.NomeFileDaBanca.TabIndex = 530
        Me.NomeFileDaBanca.Text = "NomeFileDaBanca"
        Me.NomeFileDaBanca.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pSelezioneFile
        '
        Me.pSelezioneFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSelezioneFile.Location = New System.Drawing.Point(121, 6)
        Me.pSelezioneFile.Name = "pSelezioneFile"
        Me.pSelezioneFile.Size = New System.Drawing.Size(101, 30)
        Me.pSelezioneFile.TabIndex = 529
        Me.pSelezioneFile.Text = "Selezione file"
        Me.pSelezioneFile.UseVisualStyleBackColor = True
        '
        'CkAzzeroRicon
        '
        Me.CkAzzeroRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAzzeroRicon.Location = New System.Drawing.Point(9, 6)
        Me.CkAzzeroRicon.Name = "CkAzzeroRicon"
        Me.CkAzzeroRicon.Size = New System.Drawing.Size(104, 32)
        Me.CkAzzeroRicon.TabIndex = 528
        Me.CkAzzeroRicon.Text = "Elimino movimenti già importati"
        Me.CkAzzeroRicon.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabImporta)
        Me.TabControl1.Controls.Add(Me.TabCollegaMovimenti)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(242, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(570, 75)
        Me.TabControl1.TabIndex = 532
        '
        'TabImporta
        '
        Me.TabImporta.Controls.Add(Me.pSelezioneFile)
        Me.TabImporta.Controls.Add(Me.CkAzzeroRicon)
        Me.TabImporta.Controls.Add(Me.NomeFileDaBanca)
        Me.TabImporta.Location = New System.Drawing.Point(4, 24)
        Me.TabImporta.Name = "TabImporta"
        Me.TabImporta.Padding = New System.Windows.Forms.Padding(3)
        Me.TabImporta.Size = New System.Drawing.Size(562, 47)
        Me.TabImporta.TabIndex = 0
        Me.TabImporta.Text = "Importazione movimenti banca da file CBI"
        Me.TabImporta.UseVisualStyleBackColor = True
        '
        'TabCollegaMovimenti
        '
        Me.TabCollegaMovimenti.Controls.Add(Me.pEliminoCollegamenti)
        Me.TabCollegaMovimenti.Controls.Add(Me.pCollegaRegistrazioni)
        Me.TabCollegaMovimenti.Location = New System.Drawing.Point(4, 24)
        Me.TabCollegaMovimenti.Name = "TabCollegaMovimenti"
        Me.TabCollegaMovimenti.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCollegaMovimenti.Size = New System.Drawing.Size(562, 47)
        Me.TabCollegaMovimenti.TabIndex = 1
        Me.TabCollegaMovimenti.Text = "Collegamento automatico alle registrazioni contabili"
        Me.TabCollegaMovimenti.UseVisualStyleBackColor = True
        '
        'pEliminoCollegamenti
        '
        Me.pEliminoCollegamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEliminoCollegamenti.Location = New System.Drawing.Point(147, 10)
        Me.pEliminoCollegamenti.Name = "pEliminoCollegamenti"
        Me.pEliminoCollegamenti.Size = New System.Drawing.Size(123, 20)
        Me.pEliminoCollegamenti.TabIndex = 530
        Me.pEliminoCollegamenti.Text = "Elimino tutti i collegamenti"
        Me.pEliminoCollegamenti.UseVisualStyleBackColor = True
        '
        'pCollegaRegistrazioni
        '
        Me.pCollegaRegistrazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollegaRegistrazioni.Location = New System.Drawing.Point(276, 6)
        Me.pCollegaRegistrazioni.Name = "pCollegaRegistrazioni"
        Me.pCollegaRegistrazioni.Size = New System.Drawing.Size(257, 29)
        Me.pCollegaRegistrazioni.TabIndex = 1
        Me.pCollegaRegistrazioni.Text = "Collegamento alle registrazioni contabili"
        Me.pCollegaRegistrazioni.UseVisualStyleBackColor = True
        '
        'LabelAvanzamento
        '
        Me.LabelAvanzamento.AutoSize = True
        Me.LabelAvanzamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelAvanzamento.Location = New System.Drawing.Point(370, 69)
        Me.LabelAvanzamento.Name = "LabelAvanzamento"
        Me.LabelAvanzamento.Size = New System.Drawing.Size(98, 13)
        Me.LabelAvanzamento.TabIndex = 531
        Me.LabelAvanzamento.Text = "LabelAvanzamento"
        Me.LabelAvanzamento.Visible = False
        '
        'pRefresh
        '
        Me.pRefresh.Location = New System.Drawing.Point(178, 13)
        Me.pRefresh.Name = "pRefresh"
        Me.pRefresh.Size = New System.Drawing.Size(50, 21)
        Me.pRefresh.TabIndex = 533
        Me.pRefresh.Text = "refresh"
        Me.pRefresh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(8, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 16)
        Me.Label1.TabIndex = 537
        Me.Label1.Text = "Elenco movimenti bancari importati da file"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(783, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(204, 13)
        Me.Label3.TabIndex = 539
        Me.Label3.Text = "In arancio i movimenti già collegati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(306, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(421, 13)
        Me.Label2.TabIndex = 540
        Me.Label2.Text = "Doppio click per collegare/scollegare manualmente i movimenti alle registrazioni " & _
    "contabli"
        '
        'LabelDescrConto
        '
        Me.LabelDescrConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrConto.Location = New System.Drawing.Point(8, 35)
        Me.LabelDescrConto.Name = "LabelDescrConto"
        Me.LabelDescrConto.Size = New System.Drawing.Size(220, 39)
        Me.LabelDescrConto.TabIndex = 542
        Me.LabelDescrConto.Text = "LabelDescrConto"
        '
        'ContoPdC
        '
        Me.ContoPdC.BackColor = System.Drawing.Color.Transparent
        Me.ContoPdC.Location = New System.Drawing.Point(2, 12)
        Me.ContoPdC.Name = "ContoPdC"
        Me.ContoPdC.Size = New System.Drawing.Size(175, 23)
        Me.ContoPdC.TabIndex = 541
        Me.ContoPdC.Value = ""
        Me.ContoPdC.zAllineaDx = True
        Me.ContoPdC.zCaption = "Conto banca"
        Me.ContoPdC.zColoreBlu = False
        Me.ContoPdC.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ContoPdC.zEsceAncheSeNonEsiste = False
        Me.ContoPdC.zEventoBinocolo = True
        Me.ContoPdC.zINIfile = ""
        Me.ContoPdC.zLunCod = 60
        Me.ContoPdC.zLunLabel = 90
        Me.ContoPdC.zMaiuscolo = True
        Me.ContoPdC.zMaxLength = 32767
        Me.ContoPdC.zNomeCampoDescr = "Descrizione1"
        Me.ContoPdC.zNomeCampoDescr1 = ""
        Me.ContoPdC.zNomeCampoField = ""
        Me.ContoPdC.zNomeCampoIngresso = "cod"
        Me.ContoPdC.zObbligatorio = False
        Me.ContoPdC.zOrderBy = "cod"
        Me.ContoPdC.zOrdineDescrescente = False
        Me.ContoPdC.zPriorita = 0
        Me.ContoPdC.zRecordSource = "Select * from ZConti where cfp='P' and ContoRiepCF='P'"
        Me.ContoPdC.zRsData = ""
        Me.ContoPdC.zSt = Nothing
        Me.ContoPdC.zTipo = GetType(String)
        Me.ContoPdC.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoPdC.zToolTipDescrizione = Nothing
        Me.ContoPdC.zTrePt = False
        '
        'GrigliaRicon
        '
        Me.GrigliaRicon.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.Location = New System.Drawing.Point(7, 109)
        Me.GrigliaRicon.Name = "GrigliaRicon"
        Me.GrigliaRicon.Size = New System.Drawing.Size(982, 503)
        Me.GrigliaRicon.TabIndex = 0
        Me.GrigliaRicon.zAbilitaCerca = True
        Me.GrigliaRicon.zAbilitaFiltra = True
        Me.GrigliaRicon.zAdattaColonneAlTitolo = True
        Me.GrigliaRicon.zAlternateColor = False
        Me.GrigliaRicon.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRicon.zCaption = ""
        Me.GrigliaRicon.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrigliaRicon.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRicon.zNomeCampoIngresso = Nothing
        Me.GrigliaRicon.ZOrderBy = Nothing
        Me.GrigliaRicon.zOrdineDescrescente = False
        Me.GrigliaRicon.ZRecordSource = Nothing
        Me.GrigliaRicon.zSpessoreBordo = 1
        Me.GrigliaRicon.ZTabTemp = ""
        Me.GrigliaRicon.zTred = False
        Me.GrigliaRicon.zValoreIniziale = Nothing
        '
        'pCollega
        '
        Me.pCollega.Enabled = False
        Me.pCollega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollega.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pCollega.Location = New System.Drawing.Point(593, 615)
        Me.pCollega.Name = "pCollega"
        Me.pCollega.Size = New System.Drawing.Size(90, 23)
        Me.pCollega.TabIndex = 555
        Me.pCollega.Text = "Collega"
        Me.pCollega.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pCollega.UseVisualStyleBackColor = True
        '
        'LbTotSel
        '
        Me.LbTotSel.AutoSize = True
        Me.LbTotSel.Location = New System.Drawing.Point(854, 35)
        Me.LbTotSel.Name = "LbTotSel"
        Me.LbTotSel.Size = New System.Drawing.Size(50, 13)
        Me.LbTotSel.TabIndex = 554
        Me.LbTotSel.Text = "LbTotSel"
        '
        'Lb99
        '
        Me.Lb99.AutoSize = True
        Me.Lb99.Location = New System.Drawing.Point(807, 22)
        Me.Lb99.Name = "Lb99"
        Me.Lb99.Size = New System.Drawing.Size(142, 13)
        Me.Lb99.TabIndex = 553
        Me.Lb99.Text = "Totale movimenti  selezionati"
        '
        'CkSelezMultipla
        '
        Me.CkSelezMultipla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkSelezMultipla.Location = New System.Drawing.Point(475, 618)
        Me.CkSelezMultipla.Name = "CkSelezMultipla"
        Me.CkSelezMultipla.Size = New System.Drawing.Size(112, 17)
        Me.CkSelezMultipla.TabIndex = 552
        Me.CkSelezMultipla.Text = "Selezione Multipla"
        Me.CkSelezMultipla.UseVisualStyleBackColor = True
        '
        'FrmRicon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(999, 646)
        Me.Controls.Add(Me.pCollega)
        Me.Controls.Add(Me.LbTotSel)
        Me.Controls.Add(Me.Lb99)
        Me.Controls.Add(Me.CkSelezMultipla)
        Me.Controls.Add(Me.pRefresh)
        Me.Controls.Add(Me.ContoPdC)
        Me.Controls.Add(Me.LabelDescrConto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Filtra)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.RipristinaOrdinamento)
        Me.Controls.Add(Me.PEsportaCsv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelAvanzamento)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GrigliaRicon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRicon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riconciliazione bancaria"
        Me.TabControl1.ResumeLayout(False)
        Me.TabImporta.ResumeLayout(False)
        Me.TabCollegaMovimenti.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrigliaRicon As BrariZa.GrigliaX
    Friend WithEvents PEsportaCsv As Button
    Friend WithEvents RipristinaOrdinamento As Button
    Friend WithEvents pStampa As Button
    Friend WithEvents Filtra As Button
    Friend WithEvents NomeFileDaBanca As Label
    Friend WithEvents pSelezioneFile As Button
    Friend WithEvents CkAzzeroRicon As CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabImporta As TabPage
    Friend WithEvents TabCollegaMovimenti As TabPage
    Friend WithEvents LabelAvanzamento As Label
    Friend WithEvents pRefresh As Button
    Friend WithEvents pCollegaRegistrazioni As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents pEliminoCollegamenti As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ContoPdC As BrariZa.Rt
    Friend WithEvents LabelDescrConto As Label
    Friend WithEvents pCollega As Button
    Friend WithEvents LbTotSel As Label
    Friend WithEvents Lb99 As Label
    Friend WithEvents CkSelezMultipla As CheckBox
End Class
