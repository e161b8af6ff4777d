<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAiAssociaConto
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        pnlHeader = New Panel()
        btnChiudi = New Button()
        lblSottotitolo = New Label()
        lblTitolo = New Label()
        lblCtx = New Label()
        lblFornitore = New Label()
        pnlConf = New Panel()
        lblConf = New Label()
        lblDesc = New Label()
        txtDescrizione = New TextBox()
        btnChiedi = New Button()
        grid = New DataGridView()
        ColCod = New DataGridViewTextBoxColumn()
        ColDescr = New DataGridViewTextBoxColumn()
        ColConf = New DataGridViewTextBoxColumn()
        ColMotivo = New DataGridViewTextBoxColumn()
        lblMotivo = New Label()
        lblStato = New Label()
        btnAnnulla = New Button()
        btnApplica = New Button()
        pnlHeader.SuspendLayout()
        pnlConf.SuspendLayout()
        CType(grid, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' pnlHeader
        ' 
        pnlHeader.BackColor = Color.FromArgb(CByte(72), CByte(42), CByte(140))
        pnlHeader.Controls.Add(btnChiudi)
        pnlHeader.Controls.Add(lblSottotitolo)
        pnlHeader.Controls.Add(lblTitolo)
        pnlHeader.Dock = DockStyle.Top
        pnlHeader.Location = New Point(0, 0)
        pnlHeader.Name = "pnlHeader"
        pnlHeader.Size = New Size(760, 78)
        pnlHeader.TabIndex = 0
        ' 
        ' btnChiudi
        ' 
        btnChiudi.BackColor = Color.FromArgb(CByte(72), CByte(42), CByte(140))
        btnChiudi.Cursor = Cursors.Hand
        btnChiudi.FlatAppearance.BorderSize = 0
        btnChiudi.FlatStyle = FlatStyle.Flat
        btnChiudi.Font = New Font("Segoe UI", 12F, FontStyle.Bold)
        btnChiudi.ForeColor = Color.White
        btnChiudi.Location = New Point(714, 8)
        btnChiudi.Name = "btnChiudi"
        btnChiudi.Size = New Size(36, 32)
        btnChiudi.TabIndex = 2
        btnChiudi.Text = "X"
        btnChiudi.UseVisualStyleBackColor = False
        ' 
        ' lblSottotitolo
        ' 
        lblSottotitolo.BackColor = Color.Transparent
        lblSottotitolo.Font = New Font("Segoe UI", 9F)
        lblSottotitolo.ForeColor = Color.FromArgb(CByte(220), CByte(210), CByte(255))
        lblSottotitolo.Location = New Point(22, 42)
        lblSottotitolo.Name = "lblSottotitolo"
        lblSottotitolo.Size = New Size(680, 24)
        lblSottotitolo.TabIndex = 1
        lblSottotitolo.Text = "Scegli il conto del piano da associare a questa riga"
        ' 
        ' lblTitolo
        ' 
        lblTitolo.BackColor = Color.Transparent
        lblTitolo.Font = New Font("Segoe UI Semibold", 16F)
        lblTitolo.ForeColor = Color.White
        lblTitolo.Location = New Point(22, 12)
        lblTitolo.Name = "lblTitolo"
        lblTitolo.Size = New Size(660, 28)
        lblTitolo.TabIndex = 0
        lblTitolo.Text = "Consiglio conto  ·  AI"
        ' 
        ' lblCtx
        ' 
        lblCtx.AutoSize = True
        lblCtx.ForeColor = Color.FromArgb(CByte(90), CByte(80), CByte(120))
        lblCtx.Location = New Point(22, 92)
        lblCtx.Name = "lblCtx"
        lblCtx.Size = New Size(101, 17)
        lblCtx.TabIndex = 1
        lblCtx.Text = "Fornitore / cliente"
        ' 
        ' lblFornitore
        ' 
        lblFornitore.Font = New Font("Segoe UI Semibold", 10F)
        lblFornitore.ForeColor = Color.FromArgb(CByte(40), CByte(30), CByte(70))
        lblFornitore.Location = New Point(22, 112)
        lblFornitore.Name = "lblFornitore"
        lblFornitore.Size = New Size(500, 22)
        lblFornitore.TabIndex = 2
        lblFornitore.Text = "(fornitore/cliente)"
        ' 
        ' pnlConf
        ' 
        pnlConf.BackColor = Color.FromArgb(CByte(232), CByte(226), CByte(255))
        pnlConf.Controls.Add(lblConf)
        pnlConf.Location = New Point(540, 96)
        pnlConf.Name = "pnlConf"
        pnlConf.Size = New Size(196, 44)
        pnlConf.TabIndex = 3
        ' 
        ' lblConf
        ' 
        lblConf.Dock = DockStyle.Fill
        lblConf.Font = New Font("Segoe UI Semibold", 10F)
        lblConf.ForeColor = Color.FromArgb(CByte(72), CByte(42), CByte(140))
        lblConf.Location = New Point(0, 0)
        lblConf.Name = "lblConf"
        lblConf.Size = New Size(196, 44)
        lblConf.TabIndex = 0
        lblConf.Text = "in attesa di consiglio"
        lblConf.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' lblDesc
        ' 
        lblDesc.AutoSize = True
        lblDesc.ForeColor = Color.FromArgb(CByte(90), CByte(80), CByte(120))
        lblDesc.Location = New Point(22, 148)
        lblDesc.Name = "lblDesc"
        lblDesc.Size = New Size(242, 17)
        lblDesc.TabIndex = 4
        lblDesc.Text = "Descrizione da analizzare (puoi modificarla)"
        ' 
        ' txtDescrizione
        ' 
        txtDescrizione.BackColor = Color.White
        txtDescrizione.BorderStyle = BorderStyle.FixedSingle
        txtDescrizione.Location = New Point(22, 170)
        txtDescrizione.Multiline = True
        txtDescrizione.Name = "txtDescrizione"
        txtDescrizione.ScrollBars = ScrollBars.Vertical
        txtDescrizione.Size = New Size(716, 72)
        txtDescrizione.TabIndex = 5
        ' 
        ' btnChiedi
        ' 
        btnChiedi.BackColor = Color.FromArgb(CByte(108), CByte(72), CByte(210))
        btnChiedi.Cursor = Cursors.Hand
        btnChiedi.FlatAppearance.BorderSize = 0
        btnChiedi.FlatStyle = FlatStyle.Flat
        btnChiedi.Font = New Font("Segoe UI Semibold", 9.5F)
        btnChiedi.ForeColor = Color.White
        btnChiedi.Location = New Point(552, 248)
        btnChiedi.Name = "btnChiedi"
        btnChiedi.Size = New Size(186, 32)
        btnChiedi.TabIndex = 6
        btnChiedi.Text = "Chiedi consiglio AI"
        btnChiedi.UseVisualStyleBackColor = False
        ' 
        ' grid
        ' 
        grid.AllowUserToAddRows = False
        grid.AllowUserToDeleteRows = False
        grid.AllowUserToResizeRows = False
        grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        grid.BackgroundColor = Color.White
        grid.BorderStyle = BorderStyle.None
        grid.ColumnHeadersHeight = 32
        grid.Columns.AddRange(New DataGridViewColumn() {ColCod, ColDescr, ColConf, ColMotivo})
        grid.EnableHeadersVisualStyles = False
        grid.Location = New Point(22, 292)
        grid.MultiSelect = False
        grid.Name = "grid"
        grid.ReadOnly = True
        grid.RowHeadersVisible = False
        grid.RowTemplate.Height = 32
        grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grid.Size = New Size(716, 168)
        grid.TabIndex = 7
        ' 
        ' ColCod
        ' 
        ColCod.FillWeight = 18F
        ColCod.HeaderText = "Conto"
        ColCod.Name = "ColCod"
        ColCod.ReadOnly = True
        ' 
        ' ColDescr
        ' 
        ColDescr.FillWeight = 32F
        ColDescr.HeaderText = "Descrizione"
        ColDescr.Name = "ColDescr"
        ColDescr.ReadOnly = True
        ' 
        ' ColConf
        ' 
        ColConf.FillWeight = 12F
        ColConf.HeaderText = "Conf."
        ColConf.Name = "ColConf"
        ColConf.ReadOnly = True
        ' 
        ' ColMotivo
        ' 
        ColMotivo.FillWeight = 38F
        ColMotivo.HeaderText = "Motivo"
        ColMotivo.Name = "ColMotivo"
        ColMotivo.ReadOnly = True
        ' 
        ' lblMotivo
        ' 
        lblMotivo.ForeColor = Color.FromArgb(CByte(60), CByte(50), CByte(90))
        lblMotivo.Location = New Point(22, 482)
        lblMotivo.Name = "lblMotivo"
        lblMotivo.Size = New Size(716, 40)
        lblMotivo.TabIndex = 8
        lblMotivo.Text = "Seleziona un conto dall'elenco, poi conferma."
        ' 
        ' lblStato
        ' 
        lblStato.ForeColor = Color.FromArgb(CByte(120), CByte(100), CByte(160))
        lblStato.Location = New Point(22, 526)
        lblStato.Name = "lblStato"
        lblStato.Size = New Size(420, 22)
        lblStato.TabIndex = 9
        lblStato.Text = "Modello: gpt-6-luna"
        ' 
        ' btnAnnulla
        ' 
        btnAnnulla.BackColor = Color.White
        btnAnnulla.Cursor = Cursors.Hand
        btnAnnulla.FlatStyle = FlatStyle.Flat
        btnAnnulla.ForeColor = Color.FromArgb(CByte(72), CByte(42), CByte(140))
        btnAnnulla.Location = New Point(452, 568)
        btnAnnulla.Name = "btnAnnulla"
        btnAnnulla.Size = New Size(130, 36)
        btnAnnulla.TabIndex = 10
        btnAnnulla.Text = "Chiudi"
        btnAnnulla.UseVisualStyleBackColor = False
        ' 
        ' btnApplica
        ' 
        btnApplica.BackColor = Color.FromArgb(CByte(46), CByte(168), CByte(110))
        btnApplica.Cursor = Cursors.Hand
        btnApplica.Enabled = False
        btnApplica.FlatAppearance.BorderSize = 0
        btnApplica.FlatStyle = FlatStyle.Flat
        btnApplica.Font = New Font("Segoe UI Semibold", 9.5F)
        btnApplica.ForeColor = Color.White
        btnApplica.Location = New Point(592, 568)
        btnApplica.Name = "btnApplica"
        btnApplica.Size = New Size(146, 36)
        btnApplica.TabIndex = 11
        btnApplica.Text = "Usa questo conto"
        btnApplica.UseVisualStyleBackColor = False
        ' 
        ' FrmAiAssociaConto
        ' 
        AutoScaleDimensions = New SizeF(7F, 17F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(246), CByte(244), CByte(252))
        ClientSize = New Size(760, 620)
        Controls.Add(btnApplica)
        Controls.Add(btnAnnulla)
        Controls.Add(lblStato)
        Controls.Add(lblMotivo)
        Controls.Add(grid)
        Controls.Add(btnChiedi)
        Controls.Add(txtDescrizione)
        Controls.Add(lblDesc)
        Controls.Add(pnlConf)
        Controls.Add(lblFornitore)
        Controls.Add(lblCtx)
        Controls.Add(pnlHeader)
        Font = New Font("Segoe UI", 9.5F)
        FormBorderStyle = FormBorderStyle.None
        KeyPreview = True
        Name = "FrmAiAssociaConto"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Consiglio conto AI"
        pnlHeader.ResumeLayout(False)
        pnlConf.ResumeLayout(False)
        CType(grid, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents pnlHeader As Panel
    Friend WithEvents lblTitolo As Label
    Friend WithEvents lblSottotitolo As Label
    Friend WithEvents btnChiudi As Button
    Friend WithEvents lblCtx As Label
    Friend WithEvents lblFornitore As Label
    Friend WithEvents pnlConf As Panel
    Friend WithEvents lblConf As Label
    Friend WithEvents lblDesc As Label
    Friend WithEvents txtDescrizione As TextBox
    Friend WithEvents btnChiedi As Button
    Friend WithEvents grid As DataGridView
    Friend WithEvents ColCod As DataGridViewTextBoxColumn
    Friend WithEvents ColDescr As DataGridViewTextBoxColumn
    Friend WithEvents ColConf As DataGridViewTextBoxColumn
    Friend WithEvents ColMotivo As DataGridViewTextBoxColumn
    Friend WithEvents lblMotivo As Label
    Friend WithEvents lblStato As Label
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents btnApplica As Button
End Class
