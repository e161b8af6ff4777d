<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StBilancioVerifica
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StBilancioVerifica))
        Me.ConfermaStampa = New BrariZa.Bottone(Me.components)
        Me.DettaglioCF = New BrariZa.iDatiText()
        Me.EscludoNonMovimentati = New BrariZa.iDatiText()
        Me.EscludoSaldo0 = New BrariZa.iDatiText()
        Me.SoloMastri = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Bottone1 = New BrariZa.Bottone(Me.components)
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.LabelApert = New BrariZa.LabelMultiLine()
        Me.pStampa = New BrariZa.Bottone(Me.components)
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.FrameEsercizio.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConfermaStampa
        '
        Me.ConfermaStampa.AutoSize = True
        Me.ConfermaStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampa.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampa.Image = CType(resources.GetObject("ConfermaStampa.Image"), System.Drawing.Image)
        Me.ConfermaStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampa.Location = New System.Drawing.Point(479, 261)
        Me.ConfermaStampa.Name = "ConfermaStampa"
        Me.ConfermaStampa.Size = New System.Drawing.Size(166, 33)
        Me.ConfermaStampa.TabIndex = 64
        Me.ConfermaStampa.Text = "conferma stampa"
        Me.ConfermaStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampa.UseVisualStyleBackColor = True
        Me.ConfermaStampa.Visible = False
        Me.ConfermaStampa.zTipo = BrariZa.Bottone.TipiBottone.PlayStampe
        Me.ConfermaStampa.zTred = False
        '
        'DettaglioCF
        '
        Me.DettaglioCF.BackColor = System.Drawing.Color.Transparent
        Me.DettaglioCF.Location = New System.Drawing.Point(18, 192)
        Me.DettaglioCF.Name = "DettaglioCF"
        Me.DettaglioCF.Size = New System.Drawing.Size(176, 23)
        Me.DettaglioCF.TabIndex = 66
        Me.DettaglioCF.Value = ""
        Me.DettaglioCF.zAllineaDx = False
        Me.DettaglioCF.zCaption = "dettaglio clienti e fornitori"
        Me.DettaglioCF.zColoreBlu = False
        Me.DettaglioCF.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DettaglioCF.zLunLabel = 100
        Me.DettaglioCF.zMaiuscolo = False
        Me.DettaglioCF.zMaxDecimali = -1
        Me.DettaglioCF.zMaxLength = 32767
        Me.DettaglioCF.zMultiLine = False
        Me.DettaglioCF.zNomeCampoField = Nothing
        Me.DettaglioCF.zNumDecimali = 2
        Me.DettaglioCF.zPriorita = 0
        Me.DettaglioCF.zRsData = ""
        Me.DettaglioCF.zTipo = GetType(Boolean)
        Me.DettaglioCF.zToolTipDescrizione = Nothing
        '
        'EscludoNonMovimentati
        '
        Me.EscludoNonMovimentati.BackColor = System.Drawing.Color.Transparent
        Me.EscludoNonMovimentati.Location = New System.Drawing.Point(18, 211)
        Me.EscludoNonMovimentati.Name = "EscludoNonMovimentati"
        Me.EscludoNonMovimentati.Size = New System.Drawing.Size(336, 23)
        Me.EscludoNonMovimentati.TabIndex = 67
        Me.EscludoNonMovimentati.Value = ""
        Me.EscludoNonMovimentati.zAllineaDx = False
        Me.EscludoNonMovimentati.zCaption = "escludo clienti o fornitori non movimentati nel periodo"
        Me.EscludoNonMovimentati.zColoreBlu = False
        Me.EscludoNonMovimentati.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EscludoNonMovimentati.zLunLabel = 100
        Me.EscludoNonMovimentati.zMaiuscolo = False
        Me.EscludoNonMovimentati.zMaxDecimali = -1
        Me.EscludoNonMovimentati.zMaxLength = 32767
        Me.EscludoNonMovimentati.zMultiLine = False
        Me.EscludoNonMovimentati.zNomeCampoField = Nothing
        Me.EscludoNonMovimentati.zNumDecimali = 2
        Me.EscludoNonMovimentati.zPriorita = 0
        Me.EscludoNonMovimentati.zRsData = ""
        Me.EscludoNonMovimentati.zTipo = GetType(Boolean)
        Me.EscludoNonMovimentati.zToolTipDescrizione = Nothing
        '
        'EscludoSaldo0
        '
        Me.EscludoSaldo0.BackColor = System.Drawing.Color.Transparent
        Me.EscludoSaldo0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EscludoSaldo0.Location = New System.Drawing.Point(475, 282)
        Me.EscludoSaldo0.Name = "EscludoSaldo0"
        Me.EscludoSaldo0.Size = New System.Drawing.Size(220, 23)
        Me.EscludoSaldo0.TabIndex = 68
        Me.EscludoSaldo0.Value = ""
        Me.EscludoSaldo0.Visible = False
        Me.EscludoSaldo0.zAllineaDx = False
        Me.EscludoSaldo0.zCaption = "escludo conti con saldo=0"
        Me.EscludoSaldo0.zColoreBlu = False
        Me.EscludoSaldo0.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EscludoSaldo0.zLunLabel = 100
        Me.EscludoSaldo0.zMaiuscolo = False
        Me.EscludoSaldo0.zMaxDecimali = -1
        Me.EscludoSaldo0.zMaxLength = 32767
        Me.EscludoSaldo0.zMultiLine = False
        Me.EscludoSaldo0.zNomeCampoField = Nothing
        Me.EscludoSaldo0.zNumDecimali = 2
        Me.EscludoSaldo0.zPriorita = 0
        Me.EscludoSaldo0.zRsData = ""
        Me.EscludoSaldo0.zTipo = GetType(Boolean)
        Me.EscludoSaldo0.zToolTipDescrizione = Nothing
        '
        'SoloMastri
        '
        Me.SoloMastri.AllowDrop = True
        Me.SoloMastri.BackColor = System.Drawing.Color.Transparent
        Me.SoloMastri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoloMastri.Location = New System.Drawing.Point(475, 300)
        Me.SoloMastri.Name = "SoloMastri"
        Me.SoloMastri.Size = New System.Drawing.Size(220, 23)
        Me.SoloMastri.TabIndex = 69
        Me.SoloMastri.Value = ""
        Me.SoloMastri.Visible = False
        Me.SoloMastri.zAllineaDx = False
        Me.SoloMastri.zCaption = "Solo mastri (senza dettaglio conti)"
        Me.SoloMastri.zColoreBlu = False
        Me.SoloMastri.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloMastri.zLunLabel = 100
        Me.SoloMastri.zMaiuscolo = False
        Me.SoloMastri.zMaxDecimali = -1
        Me.SoloMastri.zMaxLength = 32767
        Me.SoloMastri.zMultiLine = False
        Me.SoloMastri.zNomeCampoField = Nothing
        Me.SoloMastri.zNumDecimali = 2
        Me.SoloMastri.zPriorita = 0
        Me.SoloMastri.zRsData = ""
        Me.SoloMastri.zTipo = GetType(Boolean)
        Me.SoloMastri.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(342, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = ""
        '
        'Bottone1
        '
        Me.Bottone1.AutoSize = True
        Me.Bottone1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Bottone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Bottone1.ForeColor = System.Drawing.Color.Blue
        Me.Bottone1.Image = CType(resources.GetObject("Bottone1.Image"), System.Drawing.Image)
        Me.Bottone1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Bottone1.Location = New System.Drawing.Point(497, 245)
        Me.Bottone1.Name = "Bottone1"
        Me.Bottone1.Size = New System.Drawing.Size(198, 31)
        Me.Bottone1.TabIndex = 519
        Me.Bottone1.Text = "visualizza su griglia"
        Me.Bottone1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Bottone1.UseVisualStyleBackColor = True
        Me.Bottone1.Visible = False
        Me.Bottone1.zTipo = BrariZa.Bottone.TipiBottone.ApriVisGrid
        Me.Bottone1.zTred = False
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.EscludoChiusure)
        Me.FrameEsercizio.Controls.Add(Me.LabelChius)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Controls.Add(Me.AaData)
        Me.FrameEsercizio.Controls.Add(Me.DaData)
        Me.FrameEsercizio.Controls.Add(Me.LabelApert)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(18, 69)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(627, 84)
        Me.FrameEsercizio.TabIndex = 527
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizio.zTred = False
        '
        'EscludoChiusure
        '
        Me.EscludoChiusure.BackColor = System.Drawing.Color.Transparent
        Me.EscludoChiusure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EscludoChiusure.Location = New System.Drawing.Point(342, 61)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.EscludoChiusure.zLunLabel = 100
        Me.EscludoChiusure.zMaiuscolo = False
        Me.EscludoChiusure.zMaxDecimali = -1
        Me.EscludoChiusure.zMaxLength = 32767
        Me.EscludoChiusure.zMultiLine = False
        Me.EscludoChiusure.zNomeCampoField = Nothing
        Me.EscludoChiusure.zNumDecimali = 2
        Me.EscludoChiusure.zPriorita = 0
        Me.EscludoChiusure.zRsData = ""
        Me.EscludoChiusure.zTipo = GetType(Boolean)
        Me.EscludoChiusure.zToolTipDescrizione = Nothing
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(338, 33)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(286, 28)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        Me.LabelChius.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 5)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(320, 21)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EsercizioContabileX.zLunLabel = 130
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(422, 5)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(69, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AaData.zLunLabel = 15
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
        Me.DaData.Location = New System.Drawing.Point(338, 5)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(78, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DaData.zLunLabel = 20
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
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(3, 33)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(333, 38)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelApert.zText = "LabelApert"
        Me.LabelApert.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'pStampa
        '
        Me.pStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Image = CType(resources.GetObject("pStampa.Image"), System.Drawing.Image)
        Me.pStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampa.Location = New System.Drawing.Point(200, 272)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(110, 33)
        Me.pStampa.TabIndex = 534
        Me.pStampa.Text = "Stampa"
        Me.pStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.zTipo = BrariZa.Bottone.TipiBottone.PlayStampe
        Me.pStampa.zTred = False
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(41, 272)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(133, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 533
        Me.pVisualizzaSuGriglia.Text = "Visualizza"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.ApriVisGrid
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'StBilancioVerifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 334)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.Bottone1)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.SoloMastri)
        Me.Controls.Add(Me.DettaglioCF)
        Me.Controls.Add(Me.EscludoSaldo0)
        Me.Controls.Add(Me.EscludoNonMovimentati)
        Me.Controls.Add(Me.ConfermaStampa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StBilancioVerifica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bilancio di verifica"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents ConfermaStampa As BrariZa.Bottone
    Friend WithEvents DettaglioCF As BrariZa.iDatiText
    Friend WithEvents EscludoNonMovimentati As BrariZa.iDatiText
    Friend WithEvents EscludoSaldo0 As BrariZa.iDatiText
    Friend WithEvents SoloMastri As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Bottone1 As BrariZa.Bottone
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
    Friend WithEvents pStampa As BrariZa.Bottone
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
End Class
