<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiContenitori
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiContenitori))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.SoloCFP = New BrariZa.RtCombo()
        Me.SoloConto = New BrariZa.Rt()
        Me.SoloVettore = New BrariZa.Rt()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(27, 152)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(170, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AaData.zLunLabel = 110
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
        Me.DaData.Location = New System.Drawing.Point(27, 127)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(170, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DaData.zLunLabel = 110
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
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(27, 70)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(562, 23)
        Me.DaProdotto.TabIndex = 56
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DaProdotto.zEsceAncheSeNonEsiste = False
        Me.DaProdotto.zEventoBinocolo = False
        Me.DaProdotto.zINIfile = ""
        Me.DaProdotto.zLunCod = 120
        Me.DaProdotto.zLunLabel = 110
        Me.DaProdotto.zMaiuscolo = True
        Me.DaProdotto.zMaxLength = 32767
        Me.DaProdotto.zNomeCampoDescr = "Descrizione"
        Me.DaProdotto.zNomeCampoDescr1 = ""
        Me.DaProdotto.zNomeCampoField = "conto"
        Me.DaProdotto.zNomeCampoIngresso = "cod"
        Me.DaProdotto.zObbligatorio = False
        Me.DaProdotto.zOrderBy = "cod"
        Me.DaProdotto.zOrdineDescrescente = False
        Me.DaProdotto.zPriorita = 0
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga where Contenitore=true"
        Me.DaProdotto.zRsData = ""
        Me.DaProdotto.zSt = Nothing
        Me.DaProdotto.zTipo = GetType(String)
        Me.DaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.DaProdotto.zToolTipDescrizione = Nothing
        Me.DaProdotto.zTrePt = False
        '
        'AaProdotto
        '
        Me.AaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.AaProdotto.Location = New System.Drawing.Point(27, 99)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(562, 23)
        Me.AaProdotto.TabIndex = 70
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AaProdotto.zEsceAncheSeNonEsiste = False
        Me.AaProdotto.zEventoBinocolo = False
        Me.AaProdotto.zINIfile = ""
        Me.AaProdotto.zLunCod = 120
        Me.AaProdotto.zLunLabel = 110
        Me.AaProdotto.zMaiuscolo = True
        Me.AaProdotto.zMaxLength = 32767
        Me.AaProdotto.zNomeCampoDescr = "Descrizione"
        Me.AaProdotto.zNomeCampoDescr1 = ""
        Me.AaProdotto.zNomeCampoField = "conto"
        Me.AaProdotto.zNomeCampoIngresso = "cod"
        Me.AaProdotto.zObbligatorio = False
        Me.AaProdotto.zOrderBy = "cod"
        Me.AaProdotto.zOrdineDescrescente = False
        Me.AaProdotto.zPriorita = 0
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga where Contenitore=true"
        Me.AaProdotto.zRsData = ""
        Me.AaProdotto.zSt = Nothing
        Me.AaProdotto.zTipo = GetType(String)
        Me.AaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.AaProdotto.zToolTipDescrizione = Nothing
        Me.AaProdotto.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(94, 72)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(191, 273)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(131, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.RevertConferma
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = False
        Me.DataInizioMovMag.Location = New System.Drawing.Point(355, 12)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(226, 20)
        Me.DataInizioMovMag.TabIndex = 724
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.zAllineaDx = False
        Me.DataInizioMovMag.zCaption = "data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zColoreBlu = False
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Grande3
        Me.DataInizioMovMag.zLunLabel = 185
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
        'SoloCFP
        '
        Me.SoloCFP.BackColor = System.Drawing.Color.Transparent
        Me.SoloCFP.Location = New System.Drawing.Point(27, 182)
        Me.SoloCFP.Name = "SoloCFP"
        Me.SoloCFP.Size = New System.Drawing.Size(193, 37)
        Me.SoloCFP.TabIndex = 749
        Me.SoloCFP.Value = ""
        Me.SoloCFP.zAllineaDx = False
        Me.SoloCFP.zCaption = "Solo cliente o fornitore"
        Me.SoloCFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloCFP.zLunLabel = 110
        Me.SoloCFP.zNomeCampoField = "CFP"
        Me.SoloCFP.zPriorita = 0
        Me.SoloCFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.SoloCFP.zRsData = "TaInte"
        Me.SoloCFP.zT1Invisible = False
        '
        'SoloConto
        '
        Me.SoloConto.BackColor = System.Drawing.Color.Transparent
        Me.SoloConto.Location = New System.Drawing.Point(222, 190)
        Me.SoloConto.Name = "SoloConto"
        Me.SoloConto.Size = New System.Drawing.Size(367, 23)
        Me.SoloConto.TabIndex = 750
        Me.SoloConto.Value = ""
        Me.SoloConto.zAllineaDx = False
        Me.SoloConto.zCaption = "SoloConto"
        Me.SoloConto.zColoreBlu = False
        Me.SoloConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloConto.zEsceAncheSeNonEsiste = False
        Me.SoloConto.zEventoBinocolo = False
        Me.SoloConto.zINIfile = ""
        Me.SoloConto.zLunCod = 65
        Me.SoloConto.zLunLabel = 0
        Me.SoloConto.zMaiuscolo = True
        Me.SoloConto.zMaxLength = 32767
        Me.SoloConto.zNomeCampoDescr = "Descrizione1"
        Me.SoloConto.zNomeCampoDescr1 = ""
        Me.SoloConto.zNomeCampoField = "conto"
        Me.SoloConto.zNomeCampoIngresso = "cod"
        Me.SoloConto.zObbligatorio = False
        Me.SoloConto.zOrderBy = "cod"
        Me.SoloConto.zOrdineDescrescente = False
        Me.SoloConto.zPriorita = 0
        Me.SoloConto.zRecordSource = ""
        Me.SoloConto.zRsData = ""
        Me.SoloConto.zSt = Nothing
        Me.SoloConto.zTipo = GetType(String)
        Me.SoloConto.zTitolo = "Inrerrogazione conti"
        Me.SoloConto.zToolTipDescrizione = Nothing
        Me.SoloConto.zTrePt = False
        '
        'SoloVettore
        '
        Me.SoloVettore.BackColor = System.Drawing.Color.Transparent
        Me.SoloVettore.Location = New System.Drawing.Point(27, 225)
        Me.SoloVettore.Name = "SoloVettore"
        Me.SoloVettore.Size = New System.Drawing.Size(439, 23)
        Me.SoloVettore.TabIndex = 751
        Me.SoloVettore.Value = ""
        Me.SoloVettore.zAllineaDx = False
        Me.SoloVettore.zCaption = "Solo vettore"
        Me.SoloVettore.zColoreBlu = False
        Me.SoloVettore.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.SoloVettore.zEsceAncheSeNonEsiste = False
        Me.SoloVettore.zEventoBinocolo = False
        Me.SoloVettore.zINIfile = ""
        Me.SoloVettore.zLunCod = 50
        Me.SoloVettore.zLunLabel = 110
        Me.SoloVettore.zMaiuscolo = True
        Me.SoloVettore.zMaxLength = 32767
        Me.SoloVettore.zNomeCampoDescr = "Descrizione"
        Me.SoloVettore.zNomeCampoDescr1 = ""
        Me.SoloVettore.zNomeCampoField = ""
        Me.SoloVettore.zNomeCampoIngresso = "Cod"
        Me.SoloVettore.zObbligatorio = False
        Me.SoloVettore.zOrderBy = "cod"
        Me.SoloVettore.zOrdineDescrescente = False
        Me.SoloVettore.zPriorita = 0
        Me.SoloVettore.zRecordSource = "Select * from zwvettori"
        Me.SoloVettore.zRsData = "TaInteFatt"
        Me.SoloVettore.zSt = Nothing
        Me.SoloVettore.zTipo = GetType(String)
        Me.SoloVettore.zTitolo = "rrogazione vettori"
        Me.SoloVettore.zToolTipDescrizione = Nothing
        Me.SoloVettore.zTrePt = False
        '
        'MovimentiContenitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 344)
        Me.Controls.Add(Me.SoloVettore)
        Me.Controls.Add(Me.SoloCFP)
        Me.Controls.Add(Me.SoloConto)
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaProdotto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiContenitori"
        Me.Text = "Dettaglio movimentazione contenitori"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents SoloCFP As BrariZa.RtCombo
    Friend WithEvents SoloConto As BrariZa.Rt
    Friend WithEvents SoloVettore As BrariZa.Rt

End Class
