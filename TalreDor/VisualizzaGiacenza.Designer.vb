<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzaGiacenza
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizzaGiacenza))
        Me.AaData = New BrariZa.iDatiText()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.PDettaglioMovimenti = New BrariZa.Bottone(Me.components)
        Me.PAggiorna = New BrariZa.Bottone(Me.components)
        Me.PDettaglioLotti = New BrariZa.Bottone(Me.components)
        Me.pDettaglioOrdiniFornitori = New BrariZa.Bottone(Me.components)
        Me.pDettaglioOrdiniClienti = New BrariZa.Bottone(Me.components)
        Me.DaData = New BrariZa.iDatiText()
        Me.Prodotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G2 = New System.Windows.Forms.DataGridView()
        Me.PanelSituazioneMagazzino = New System.Windows.Forms.Panel()
        CType(Me.G2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSituazioneMagazzino.SuspendLayout
        Me.SuspendLayout
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(170, 67)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(79, 20)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = false
        Me.AaData.zCaption = "fino al"
        Me.AaData.zColoreBlu = false
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Lungo
        Me.AaData.zLunLabel = 35
        Me.AaData.zMaiuscolo = false
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = false
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(Date)
        Me.AaData.zToolTipDescrizione = Nothing
        '
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = false
        Me.DataInizioMovMag.Location = New System.Drawing.Point(22, 67)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(148, 18)
        Me.DataInizioMovMag.TabIndex = 723
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.zAllineaDx = false
        Me.DataInizioMovMag.zCaption = "data inizio mov.mag."
        Me.DataInizioMovMag.zColoreBlu = false
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Lungo
        Me.DataInizioMovMag.zLunLabel = 100
        Me.DataInizioMovMag.zMaiuscolo = false
        Me.DataInizioMovMag.zMaxDecimali = -1
        Me.DataInizioMovMag.zMaxLength = 32767
        Me.DataInizioMovMag.zMultiLine = false
        Me.DataInizioMovMag.zNomeCampoField = "Dt"
        Me.DataInizioMovMag.zNumDecimali = 0
        Me.DataInizioMovMag.zPriorita = 0
        Me.DataInizioMovMag.zRsData = ""
        Me.DataInizioMovMag.zTipo = GetType(Date)
        Me.DataInizioMovMag.zToolTipDescrizione = Nothing
        '
        'PDettaglioMovimenti
        '
        Me.PDettaglioMovimenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.PDettaglioMovimenti.ForeColor = System.Drawing.Color.Black
        Me.PDettaglioMovimenti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PDettaglioMovimenti.Location = New System.Drawing.Point(367, 130)
        Me.PDettaglioMovimenti.Name = "PDettaglioMovimenti"
        Me.PDettaglioMovimenti.Size = New System.Drawing.Size(165, 21)
        Me.PDettaglioMovimenti.TabIndex = 70
        Me.PDettaglioMovimenti.Text = "dettaglio movimentazione"
        Me.PDettaglioMovimenti.UseVisualStyleBackColor = true
        Me.PDettaglioMovimenti.zTipo = BrariZa.Bottone.TipiBottone.MenuButton
        Me.PDettaglioMovimenti.zTred = false
        '
        'PAggiorna
        '
        Me.PAggiorna.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!)
        Me.PAggiorna.ForeColor = System.Drawing.Color.Black
        Me.PAggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PAggiorna.Location = New System.Drawing.Point(255, 67)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(59, 20)
        Me.PAggiorna.TabIndex = 64
        Me.PAggiorna.Text = "aggiorna"
        Me.PAggiorna.UseVisualStyleBackColor = true
        Me.PAggiorna.zTipo = BrariZa.Bottone.TipiBottone.Aggiornamento
        Me.PAggiorna.zTred = false
        '
        'PDettaglioLotti
        '
        Me.PDettaglioLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.PDettaglioLotti.ForeColor = System.Drawing.Color.Black
        Me.PDettaglioLotti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PDettaglioLotti.Location = New System.Drawing.Point(367, 157)
        Me.PDettaglioLotti.Name = "PDettaglioLotti"
        Me.PDettaglioLotti.Size = New System.Drawing.Size(165, 21)
        Me.PDettaglioLotti.TabIndex = 71
        Me.PDettaglioLotti.Text = "Tracciabilità Lotti"
        Me.PDettaglioLotti.UseVisualStyleBackColor = true
        Me.PDettaglioLotti.zTipo = BrariZa.Bottone.TipiBottone.MenuButton
        Me.PDettaglioLotti.zTred = false
        '
        'pDettaglioOrdiniFornitori
        '
        Me.pDettaglioOrdiniFornitori.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.pDettaglioOrdiniFornitori.ForeColor = System.Drawing.Color.Black
        Me.pDettaglioOrdiniFornitori.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pDettaglioOrdiniFornitori.Location = New System.Drawing.Point(367, 215)
        Me.pDettaglioOrdiniFornitori.Name = "pDettaglioOrdiniFornitori"
        Me.pDettaglioOrdiniFornitori.Size = New System.Drawing.Size(165, 21)
        Me.pDettaglioOrdiniFornitori.TabIndex = 85
        Me.pDettaglioOrdiniFornitori.Text = "dettaglio ordini fornitori"
        Me.pDettaglioOrdiniFornitori.UseVisualStyleBackColor = true
        Me.pDettaglioOrdiniFornitori.zTipo = BrariZa.Bottone.TipiBottone.MenuButton
        Me.pDettaglioOrdiniFornitori.zTred = false
        '
        'pDettaglioOrdiniClienti
        '
        Me.pDettaglioOrdiniClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.pDettaglioOrdiniClienti.ForeColor = System.Drawing.Color.Black
        Me.pDettaglioOrdiniClienti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pDettaglioOrdiniClienti.Location = New System.Drawing.Point(367, 188)
        Me.pDettaglioOrdiniClienti.Name = "pDettaglioOrdiniClienti"
        Me.pDettaglioOrdiniClienti.Size = New System.Drawing.Size(165, 21)
        Me.pDettaglioOrdiniClienti.TabIndex = 73
        Me.pDettaglioOrdiniClienti.Text = "dettaglio ordini clienti"
        Me.pDettaglioOrdiniClienti.UseVisualStyleBackColor = true
        Me.pDettaglioOrdiniClienti.zTipo = BrariZa.Bottone.TipiBottone.MenuButton
        Me.pDettaglioOrdiniClienti.zTred = false
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(320, 67)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(79, 20)
        Me.DaData.TabIndex = 724
        Me.DaData.Value = ""
        Me.DaData.Visible = false
        Me.DaData.zAllineaDx = false
        Me.DaData.zCaption = "DaData"
        Me.DaData.zColoreBlu = false
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Lungo
        Me.DaData.zLunLabel = 35
        Me.DaData.zMaiuscolo = false
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = false
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'Prodotto
        '
        Me.Prodotto.BackColor = System.Drawing.Color.Transparent
        Me.Prodotto.Location = New System.Drawing.Point(22, 35)
        Me.Prodotto.Name = "Prodotto"
        Me.Prodotto.Size = New System.Drawing.Size(572, 23)
        Me.Prodotto.TabIndex = 72
        Me.Prodotto.Value = ""
        Me.Prodotto.zAllineaDx = false
        Me.Prodotto.zCaption = "Codice"
        Me.Prodotto.zColoreBlu = false
        Me.Prodotto.zDimensione = BrariZa.Varie.Dimensioni.Variabile
        Me.Prodotto.zEsceAncheSeNonEsiste = false
        Me.Prodotto.zEventoBinocolo = false
        Me.Prodotto.zINIfile = ""
        Me.Prodotto.zLunCod = 120
        Me.Prodotto.zLunLabel = 55
        Me.Prodotto.zMaiuscolo = true
        Me.Prodotto.zMaxLength = 32767
        Me.Prodotto.zNomeCampoDescr = "Descrizione"
        Me.Prodotto.zNomeCampoDescr1 = ""
        Me.Prodotto.zNomeCampoField = "conto"
        Me.Prodotto.zNomeCampoIngresso = "cod"
        Me.Prodotto.zObbligatorio = false
        Me.Prodotto.zOrderBy = "cod"
        Me.Prodotto.zOrdineDescrescente = false
        Me.Prodotto.zPriorita = 0
        Me.Prodotto.zRecordSource = "select * from zCodiciRiga"
        Me.Prodotto.zRsData = ""
        Me.Prodotto.zSt = Nothing
        Me.Prodotto.zTipo = GetType(String)
        Me.Prodotto.zTitolo = "Inrerrogazione prodotti"
        Me.Prodotto.zToolTipDescrizione = Nothing
        Me.Prodotto.zTrePt = false
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(3, 2)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(518, 30)
        Me.McHelp1.TabIndex = 69
        Me.McHelp1.TabStop = false
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.aspx"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'G2
        '
        Me.G2.BackgroundColor = System.Drawing.Color.White
        Me.G2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.G2.Location = New System.Drawing.Point(3, 7)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(307, 203)
        Me.G2.TabIndex = 742
        '
        'PanelSituazioneMagazzino
        '
        Me.PanelSituazioneMagazzino.Controls.Add(Me.G2)
        Me.PanelSituazioneMagazzino.Location = New System.Drawing.Point(22, 91)
        Me.PanelSituazioneMagazzino.Name = "PanelSituazioneMagazzino"
        Me.PanelSituazioneMagazzino.Size = New System.Drawing.Size(320, 218)
        Me.PanelSituazioneMagazzino.TabIndex = 743
        '
        'VisualizzaGiacenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 313)
        Me.Controls.Add(Me.PanelSituazioneMagazzino)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.PAggiorna)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.pDettaglioOrdiniFornitori)
        Me.Controls.Add(Me.pDettaglioOrdiniClienti)
        Me.Controls.Add(Me.PDettaglioMovimenti)
        Me.Controls.Add(Me.Prodotto)
        Me.Controls.Add(Me.PDettaglioLotti)
        Me.Controls.Add(Me.McHelp1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "VisualizzaGiacenza"
        Me.Text = "visualizza giacenza, ordinato, impegnato, disponibile, ..."
        CType(Me.G2,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelSituazioneMagazzino.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents PAggiorna As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents PDettaglioMovimenti As BrariZa.Bottone
    Friend WithEvents PDettaglioLotti As BrariZa.Bottone
    Friend WithEvents Prodotto As BrariZa.Rt
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents pDettaglioOrdiniClienti As BrariZa.Bottone
    Friend WithEvents pDettaglioOrdiniFornitori As BrariZa.Bottone
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents G2 As System.Windows.Forms.DataGridView
    Friend WithEvents PanelSituazioneMagazzino As System.Windows.Forms.Panel
End Class
