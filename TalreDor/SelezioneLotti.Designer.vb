<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezioneLotti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelezioneLotti))
        Me.PChiudi = New System.Windows.Forms.Button()
        Me.GrigliaLotti = New BrariZa.GrigliaX()
        Me.Prefresh = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.AncheLottiEsauriti = New BrariZa.iDatiText()
        Me.QuantitaDaScaricare = New BrariZa.iDatiText()
        Me.Rimanenza = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.Location = New System.Drawing.Point(786, 288)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 20)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'GrigliaLotti
        '
        Me.GrigliaLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.Location = New System.Drawing.Point(5, 37)
        Me.GrigliaLotti.Name = "GrigliaLotti"
        Me.GrigliaLotti.Size = New System.Drawing.Size(829, 246)
        Me.GrigliaLotti.TabIndex = 333
        Me.GrigliaLotti.zAbilitaCerca = True
        Me.GrigliaLotti.zAbilitaFiltra = False
        Me.GrigliaLotti.zAdattaColonneAlTitolo = False
        Me.GrigliaLotti.zAlternateColor = False
        Me.GrigliaLotti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLotti.zCaption = "doppio click per selezionare"
        Me.GrigliaLotti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLotti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLotti.zNomeCampoIngresso = Nothing
        Me.GrigliaLotti.ZOrderBy = Nothing
        Me.GrigliaLotti.zOrdineDescrescente = False
        Me.GrigliaLotti.ZRecordSource = Nothing
        Me.GrigliaLotti.zSelezBluConAspRiga = True
        Me.GrigliaLotti.zSpessoreBordo = 0
        Me.GrigliaLotti.ZTabTemp = ""
        Me.GrigliaLotti.zTred = False
        Me.GrigliaLotti.zValoreIniziale = Nothing
        '
        'Prefresh
        '
        Me.Prefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Prefresh.ForeColor = System.Drawing.Color.Black
        Me.Prefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Prefresh.Location = New System.Drawing.Point(770, 12)
        Me.Prefresh.Name = "Prefresh"
        Me.Prefresh.Size = New System.Drawing.Size(60, 25)
        Me.Prefresh.TabIndex = 337
        Me.Prefresh.Text = "refresh"
        Me.Prefresh.UseVisualStyleBackColor = True
        Me.Prefresh.zTipo = BrariZa.Bottone.TipiBottone.Refresh
        Me.Prefresh.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(2, 1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(300, 30)
        Me.McHelp1.TabIndex = 339
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.MslCaption
        Me.McHelp1.zFileDaAprire = "MagazzinoALotti.html"
        '
        'AncheLottiEsauriti
        '
        Me.AncheLottiEsauriti.BackColor = System.Drawing.Color.Transparent
        Me.AncheLottiEsauriti.Location = New System.Drawing.Point(664, 19)
        Me.AncheLottiEsauriti.Margin = New System.Windows.Forms.Padding(4)
        Me.AncheLottiEsauriti.Name = "AncheLottiEsauriti"
        Me.AncheLottiEsauriti.Size = New System.Drawing.Size(94, 18)
        Me.AncheLottiEsauriti.TabIndex = 709
        Me.AncheLottiEsauriti.Value = ""
        Me.AncheLottiEsauriti.zAllineaDx = False
        Me.AncheLottiEsauriti.zCaption = "anche lotti esauriti"
        Me.AncheLottiEsauriti.zColoreBlu = False
        Me.AncheLottiEsauriti.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AncheLottiEsauriti.zLunLabel = 120
        Me.AncheLottiEsauriti.zMaiuscolo = False
        Me.AncheLottiEsauriti.zMaxDecimali = -1
        Me.AncheLottiEsauriti.zMaxLength = 32767
        Me.AncheLottiEsauriti.zMultiLine = False
        Me.AncheLottiEsauriti.zNomeCampoField = Nothing
        Me.AncheLottiEsauriti.zNumDecimali = 0
        Me.AncheLottiEsauriti.zPriorita = 0
        Me.AncheLottiEsauriti.zRsData = "TaRigheCorpo"
        Me.AncheLottiEsauriti.zTipo = GetType(Boolean)
        Me.AncheLottiEsauriti.zToolTipDescrizione = Nothing
        '
        'QuantitaDaScaricare
        '
        Me.QuantitaDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaDaScaricare.Enabled = False
        Me.QuantitaDaScaricare.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.QuantitaDaScaricare.Location = New System.Drawing.Point(190, 285)
        Me.QuantitaDaScaricare.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.QuantitaDaScaricare.Name = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.Size = New System.Drawing.Size(166, 18)
        Me.QuantitaDaScaricare.TabIndex = 710
        Me.QuantitaDaScaricare.Value = ""
        Me.QuantitaDaScaricare.zAllineaDx = False
        Me.QuantitaDaScaricare.zCaption = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.zColoreBlu = False
        Me.QuantitaDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.QuantitaDaScaricare.zLunLabel = 110
        Me.QuantitaDaScaricare.zMaiuscolo = False
        Me.QuantitaDaScaricare.zMaxDecimali = -1
        Me.QuantitaDaScaricare.zMaxLength = 32767
        Me.QuantitaDaScaricare.zMultiLine = False
        Me.QuantitaDaScaricare.zNomeCampoField = Nothing
        Me.QuantitaDaScaricare.zNumDecimali = 2
        Me.QuantitaDaScaricare.zPriorita = 0
        Me.QuantitaDaScaricare.zRsData = ""
        Me.QuantitaDaScaricare.zTipo = GetType(Decimal)
        Me.QuantitaDaScaricare.zToolTipDescrizione = Nothing
        '
        'Rimanenza
        '
        Me.Rimanenza.BackColor = System.Drawing.Color.Transparent
        Me.Rimanenza.Enabled = False
        Me.Rimanenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Rimanenza.Location = New System.Drawing.Point(12, 285)
        Me.Rimanenza.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Rimanenza.Name = "Rimanenza"
        Me.Rimanenza.Size = New System.Drawing.Size(122, 18)
        Me.Rimanenza.TabIndex = 711
        Me.Rimanenza.Value = ""
        Me.Rimanenza.zAllineaDx = False
        Me.Rimanenza.zCaption = "Rimanenza"
        Me.Rimanenza.zColoreBlu = False
        Me.Rimanenza.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Rimanenza.zLunLabel = 60
        Me.Rimanenza.zMaiuscolo = False
        Me.Rimanenza.zMaxDecimali = -1
        Me.Rimanenza.zMaxLength = 32767
        Me.Rimanenza.zMultiLine = False
        Me.Rimanenza.zNomeCampoField = Nothing
        Me.Rimanenza.zNumDecimali = 2
        Me.Rimanenza.zPriorita = 0
        Me.Rimanenza.zRsData = ""
        Me.Rimanenza.zTipo = GetType(Decimal)
        Me.Rimanenza.zToolTipDescrizione = Nothing
        '
        'SelezioneLotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(837, 310)
        Me.Controls.Add(Me.Rimanenza)
        Me.Controls.Add(Me.QuantitaDaScaricare)
        Me.Controls.Add(Me.AncheLottiEsauriti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Prefresh)
        Me.Controls.Add(Me.GrigliaLotti)
        Me.Controls.Add(Me.PChiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelezioneLotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione lotti da scaricare"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents GrigliaLotti As BrariZa.GrigliaX
    Friend WithEvents Prefresh As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents AncheLottiEsauriti As BrariZa.iDatiText
    Friend WithEvents QuantitaDaScaricare As BrariZa.iDatiText
    Friend WithEvents Rimanenza As BrariZa.iDatiText
End Class
