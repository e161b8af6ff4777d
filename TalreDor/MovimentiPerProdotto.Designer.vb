<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerProdotto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerProdotto))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.pStampa = New BrariZa.Bottone(Me.components)
        Me.AncheEstremiScarichi = New BrariZa.iDatiText()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.SoloCategoriaMag = New BrariZa.Rt()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(27, 222)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(170, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DaData.Location = New System.Drawing.Point(27, 192)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(170, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga"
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
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga"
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
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(134, 254)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(131, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.VaiInLista
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'pStampa
        '
        Me.pStampa.AutoSize = True
        Me.pStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Image = CType(resources.GetObject("pStampa.Image"), System.Drawing.Image)
        Me.pStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampa.Location = New System.Drawing.Point(511, 184)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(96, 33)
        Me.pStampa.TabIndex = 532
        Me.pStampa.Text = "Stampa"
        Me.pStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.Visible = False
        Me.pStampa.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampa.zTred = False
        '
        'AncheEstremiScarichi
        '
        Me.AncheEstremiScarichi.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiScarichi.Location = New System.Drawing.Point(27, 165)
        Me.AncheEstremiScarichi.Name = "AncheEstremiScarichi"
        Me.AncheEstremiScarichi.Size = New System.Drawing.Size(238, 23)
        Me.AncheEstremiScarichi.TabIndex = 718
        Me.AncheEstremiScarichi.Value = ""
        Me.AncheEstremiScarichi.zAllineaDx = False
        Me.AncheEstremiScarichi.zCaption = "Anche estremi degli ordini e dei lotti scaricati"
        Me.AncheEstremiScarichi.zColoreBlu = False
        Me.AncheEstremiScarichi.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AncheEstremiScarichi.zLunLabel = 100
        Me.AncheEstremiScarichi.zMaiuscolo = False
        Me.AncheEstremiScarichi.zMaxDecimali = -1
        Me.AncheEstremiScarichi.zMaxLength = 32767
        Me.AncheEstremiScarichi.zMultiLine = False
        Me.AncheEstremiScarichi.zNomeCampoField = Nothing
        Me.AncheEstremiScarichi.zNumDecimali = 2
        Me.AncheEstremiScarichi.zPriorita = 0
        Me.AncheEstremiScarichi.zRsData = ""
        Me.AncheEstremiScarichi.zTipo = GetType(Boolean)
        Me.AncheEstremiScarichi.zToolTipDescrizione = Nothing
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
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.XPiccolo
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
        'SoloCategoriaMag
        '
        Me.SoloCategoriaMag.BackColor = System.Drawing.Color.Transparent
        Me.SoloCategoriaMag.Location = New System.Drawing.Point(27, 128)
        Me.SoloCategoriaMag.Name = "SoloCategoriaMag"
        Me.SoloCategoriaMag.Size = New System.Drawing.Size(538, 20)
        Me.SoloCategoriaMag.TabIndex = 725
        Me.SoloCategoriaMag.Value = ""
        Me.SoloCategoriaMag.zAllineaDx = False
        Me.SoloCategoriaMag.zCaption = "Solo categoria"
        Me.SoloCategoriaMag.zColoreBlu = False
        Me.SoloCategoriaMag.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SoloCategoriaMag.zEsceAncheSeNonEsiste = False
        Me.SoloCategoriaMag.zEventoBinocolo = True
        Me.SoloCategoriaMag.zINIfile = ""
        Me.SoloCategoriaMag.zLunCod = 120
        Me.SoloCategoriaMag.zLunLabel = 110
        Me.SoloCategoriaMag.zMaiuscolo = True
        Me.SoloCategoriaMag.zMaxLength = 32767
        Me.SoloCategoriaMag.zNomeCampoDescr = "DescrizioneEstesa"
        Me.SoloCategoriaMag.zNomeCampoDescr1 = ""
        Me.SoloCategoriaMag.zNomeCampoField = ""
        Me.SoloCategoriaMag.zNomeCampoIngresso = "CodFiglio"
        Me.SoloCategoriaMag.zObbligatorio = False
        Me.SoloCategoriaMag.zOrderBy = "CodFiglio"
        Me.SoloCategoriaMag.zOrdineDescrescente = False
        Me.SoloCategoriaMag.zPriorita = 0
        Me.SoloCategoriaMag.zRecordSource = "Select * from zCategorieMag"
        Me.SoloCategoriaMag.zRsData = ""
        Me.SoloCategoriaMag.zSt = Nothing
        Me.SoloCategoriaMag.zTipo = GetType(String)
        Me.SoloCategoriaMag.zTitolo = "Ricerca"
        Me.SoloCategoriaMag.zToolTipDescrizione = Nothing
        Me.SoloCategoriaMag.zTrePt = False
        '
        'MovimentiPerProdotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 307)
        Me.Controls.Add(Me.SoloCategoriaMag)
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.AncheEstremiScarichi)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaProdotto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiPerProdotto"
        Me.Text = "Dettaglio movimentazione magazzino per prodotto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
    Friend WithEvents pStampa As BrariZa.Bottone
    Friend WithEvents AncheEstremiScarichi As BrariZa.iDatiText
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents SoloCategoriaMag As BrariZa.Rt
End Class
