<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfrCostiRicavi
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfrCostiRicavi))
    Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
    Me.McHelp1 = New BrariZa.McHelp()
    Me.FrameEsercizio2 = New BrariZa.Frame()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.EscludoChiusure2 = New BrariZa.iDatiText()
    Me.LabelChius2 = New BrariZa.LabelMultiLine()
    Me.EsercizioContabileX2 = New BrariZa.RtCombo()
    Me.AaData2 = New BrariZa.iDatiText()
    Me.DaData2 = New BrariZa.iDatiText()
    Me.LabelApert2 = New BrariZa.LabelMultiLine()
    Me.LabelApert1 = New BrariZa.LabelMultiLine()
    Me.DaData1 = New BrariZa.iDatiText()
    Me.AaData1 = New BrariZa.iDatiText()
    Me.EsercizioContabileX1 = New BrariZa.RtCombo()
    Me.LabelChius1 = New BrariZa.LabelMultiLine()
    Me.EscludoChiusure1 = New BrariZa.iDatiText()
    Me.FrameEsercizio1 = New BrariZa.Frame()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.FrameEsercizio2.SuspendLayout()
    Me.FrameEsercizio1.SuspendLayout()
    Me.SuspendLayout()
    '
    'pVisualizzaSuGriglia
    '
    Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
    Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
    Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
    Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
    Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(245, 324)
    Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
    Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(133, 33)
    Me.pVisualizzaSuGriglia.TabIndex = 533
    Me.pVisualizzaSuGriglia.Text = "Conferma"
    Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
    Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.Standard
    Me.pVisualizzaSuGriglia.zTred = False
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
    Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.McHelp1.zFileDaAprire = ""
    '
    'FrameEsercizio2
    '
    Me.FrameEsercizio2.Controls.Add(Me.Label2)
    Me.FrameEsercizio2.Controls.Add(Me.EscludoChiusure2)
    Me.FrameEsercizio2.Controls.Add(Me.LabelChius2)
    Me.FrameEsercizio2.Controls.Add(Me.EsercizioContabileX2)
    Me.FrameEsercizio2.Controls.Add(Me.AaData2)
    Me.FrameEsercizio2.Controls.Add(Me.DaData2)
    Me.FrameEsercizio2.Controls.Add(Me.LabelApert2)
    Me.FrameEsercizio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameEsercizio2.Location = New System.Drawing.Point(18, 178)
    Me.FrameEsercizio2.Margin = New System.Windows.Forms.Padding(4)
    Me.FrameEsercizio2.Name = "FrameEsercizio2"
    Me.FrameEsercizio2.Size = New System.Drawing.Size(627, 84)
    Me.FrameEsercizio2.TabIndex = 534
    Me.FrameEsercizio2.zCaption = ""
    Me.FrameEsercizio2.zColore = System.Drawing.Color.Transparent
    Me.FrameEsercizio2.zColoreLabel = System.Drawing.Color.Silver
    Me.FrameEsercizio2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
    Me.FrameEsercizio2.zSpessoreBordo = 1
    Me.FrameEsercizio2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
    Me.FrameEsercizio2.zTred = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Blue
    Me.Label2.Location = New System.Drawing.Point(3, 2)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(27, 25)
    Me.Label2.TabIndex = 527
    Me.Label2.Text = "B"
    '
    'EscludoChiusure2
    '
    Me.EscludoChiusure2.BackColor = System.Drawing.Color.Transparent
    Me.EscludoChiusure2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.EscludoChiusure2.Location = New System.Drawing.Point(342, 61)
    Me.EscludoChiusure2.Name = "EscludoChiusure2"
    Me.EscludoChiusure2.Size = New System.Drawing.Size(160, 20)
    Me.EscludoChiusure2.TabIndex = 523
    Me.EscludoChiusure2.Value = ""
    Me.EscludoChiusure2.zAllineaDx = False
    Me.EscludoChiusure2.zCaption = "Escludo chiusura conti"
    Me.EscludoChiusure2.zColoreBlu = False
    Me.EscludoChiusure2.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.EscludoChiusure2.zLunLabel = 100
    Me.EscludoChiusure2.zMaiuscolo = False
    Me.EscludoChiusure2.zMaxDecimali = -1
    Me.EscludoChiusure2.zMaxLength = 32767
    Me.EscludoChiusure2.zMultiLine = False
    Me.EscludoChiusure2.zNomeCampoField = Nothing
    Me.EscludoChiusure2.zNumDecimali = 2
    Me.EscludoChiusure2.zPriorita = 0
    Me.EscludoChiusure2.zRsData = ""
    Me.EscludoChiusure2.zTipo = GetType(Boolean)
    '
    'LabelChius2
    '
    Me.LabelChius2.AutoScroll = True
    Me.LabelChius2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelChius2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.LabelChius2.Location = New System.Drawing.Point(338, 33)
    Me.LabelChius2.Name = "LabelChius2"
    Me.LabelChius2.Size = New System.Drawing.Size(286, 28)
    Me.LabelChius2.TabIndex = 525
    Me.LabelChius2.zBackColor = System.Drawing.SystemColors.Control
    Me.LabelChius2.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.LabelChius2.zText = "scritture chiusura automatiche NON ancora effettuate"
    Me.LabelChius2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
    '
    'EsercizioContabileX2
    '
    Me.EsercizioContabileX2.BackColor = System.Drawing.SystemColors.Control
    Me.EsercizioContabileX2.Location = New System.Drawing.Point(29, 5)
    Me.EsercizioContabileX2.Name = "EsercizioContabileX2"
    Me.EsercizioContabileX2.Size = New System.Drawing.Size(320, 21)
    Me.EsercizioContabileX2.TabIndex = 59
    Me.EsercizioContabileX2.Value = ""
    Me.EsercizioContabileX2.zAllineaDx = False
    Me.EsercizioContabileX2.zCaption = "Esercizio contabile"
    Me.EsercizioContabileX2.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.EsercizioContabileX2.zLunLabel = 130
    Me.EsercizioContabileX2.zNomeCampoField = ""
    Me.EsercizioContabileX2.zPriorita = 0
    Me.EsercizioContabileX2.zRecordSource = "select * from esercizicontabili order by dal"
    Me.EsercizioContabileX2.zRsData = ""
    Me.EsercizioContabileX2.zT1Invisible = False
    '
    'AaData2
    '
    Me.AaData2.BackColor = System.Drawing.Color.Transparent
    Me.AaData2.Location = New System.Drawing.Point(484, 3)
    Me.AaData2.Name = "AaData2"
    Me.AaData2.Size = New System.Drawing.Size(77, 24)
    Me.AaData2.TabIndex = 14
    Me.AaData2.Value = ""
    Me.AaData2.zAllineaDx = False
    Me.AaData2.zCaption = "al"
    Me.AaData2.zColoreBlu = False
    Me.AaData2.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.AaData2.zLunLabel = 20
    Me.AaData2.zMaiuscolo = False
    Me.AaData2.zMaxDecimali = -1
    Me.AaData2.zMaxLength = 32767
    Me.AaData2.zMultiLine = False
    Me.AaData2.zNomeCampoField = "Dt"
    Me.AaData2.zNumDecimali = 0
    Me.AaData2.zPriorita = 0
    Me.AaData2.zRsData = ""
    Me.AaData2.zTipo = GetType(Date)
    '
    'DaData2
    '
    Me.DaData2.BackColor = System.Drawing.Color.Transparent
    Me.DaData2.Location = New System.Drawing.Point(385, 5)
    Me.DaData2.Name = "DaData2"
    Me.DaData2.Size = New System.Drawing.Size(93, 24)
    Me.DaData2.TabIndex = 13
    Me.DaData2.Value = ""
    Me.DaData2.zAllineaDx = False
    Me.DaData2.zCaption = "dal"
    Me.DaData2.zColoreBlu = False
    Me.DaData2.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.DaData2.zLunLabel = 30
    Me.DaData2.zMaiuscolo = False
    Me.DaData2.zMaxDecimali = -1
    Me.DaData2.zMaxLength = 32767
    Me.DaData2.zMultiLine = False
    Me.DaData2.zNomeCampoField = "Dt"
    Me.DaData2.zNumDecimali = 0
    Me.DaData2.zPriorita = 0
    Me.DaData2.zRsData = ""
    Me.DaData2.zTipo = GetType(Date)
    '
    'LabelApert2
    '
    Me.LabelApert2.AutoScroll = True
    Me.LabelApert2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelApert2.ForeColor = System.Drawing.Color.Black
    Me.LabelApert2.Location = New System.Drawing.Point(3, 33)
    Me.LabelApert2.Name = "LabelApert2"
    Me.LabelApert2.Size = New System.Drawing.Size(333, 38)
    Me.LabelApert2.TabIndex = 524
    Me.LabelApert2.zBackColor = System.Drawing.SystemColors.Control
    Me.LabelApert2.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.LabelApert2.zText = "LabelApert2"
    Me.LabelApert2.zTextAlign = System.Drawing.ContentAlignment.TopLeft
    '
    'LabelApert1
    '
    Me.LabelApert1.AutoScroll = True
    Me.LabelApert1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelApert1.ForeColor = System.Drawing.Color.Black
    Me.LabelApert1.Location = New System.Drawing.Point(3, 33)
    Me.LabelApert1.Name = "LabelApert1"
    Me.LabelApert1.Size = New System.Drawing.Size(333, 38)
    Me.LabelApert1.TabIndex = 524
    Me.LabelApert1.zBackColor = System.Drawing.SystemColors.Control
    Me.LabelApert1.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.LabelApert1.zText = "LabelApert1"
    Me.LabelApert1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
    '
    'DaData1
    '
    Me.DaData1.BackColor = System.Drawing.Color.Transparent
    Me.DaData1.Location = New System.Drawing.Point(388, 5)
    Me.DaData1.Name = "DaData1"
    Me.DaData1.Size = New System.Drawing.Size(90, 24)
    Me.DaData1.TabIndex = 13
    Me.DaData1.Value = ""
    Me.DaData1.zAllineaDx = False
    Me.DaData1.zCaption = "dal"
    Me.DaData1.zColoreBlu = False
    Me.DaData1.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.DaData1.zLunLabel = 30
    Me.DaData1.zMaiuscolo = False
    Me.DaData1.zMaxDecimali = -1
    Me.DaData1.zMaxLength = 32767
    Me.DaData1.zMultiLine = False
    Me.DaData1.zNomeCampoField = "Dt"
    Me.DaData1.zNumDecimali = 0
    Me.DaData1.zPriorita = 0
    Me.DaData1.zRsData = ""
    Me.DaData1.zTipo = GetType(Date)
    '
    'AaData1
    '
    Me.AaData1.BackColor = System.Drawing.Color.Transparent
    Me.AaData1.Location = New System.Drawing.Point(496, 5)
    Me.AaData1.Name = "AaData1"
    Me.AaData1.Size = New System.Drawing.Size(81, 24)
    Me.AaData1.TabIndex = 14
    Me.AaData1.Value = ""
    Me.AaData1.zAllineaDx = False
    Me.AaData1.zCaption = "al"
    Me.AaData1.zColoreBlu = False
    Me.AaData1.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.AaData1.zLunLabel = 20
    Me.AaData1.zMaiuscolo = False
    Me.AaData1.zMaxDecimali = -1
    Me.AaData1.zMaxLength = 32767
    Me.AaData1.zMultiLine = False
    Me.AaData1.zNomeCampoField = "Dt"
    Me.AaData1.zNumDecimali = 0
    Me.AaData1.zPriorita = 0
    Me.AaData1.zRsData = ""
    Me.AaData1.zTipo = GetType(Date)
    '
    'EsercizioContabileX1
    '
    Me.EsercizioContabileX1.BackColor = System.Drawing.SystemColors.Control
    Me.EsercizioContabileX1.Location = New System.Drawing.Point(30, 5)
    Me.EsercizioContabileX1.Name = "EsercizioContabileX1"
    Me.EsercizioContabileX1.Size = New System.Drawing.Size(320, 21)
    Me.EsercizioContabileX1.TabIndex = 59
    Me.EsercizioContabileX1.Value = ""
    Me.EsercizioContabileX1.zAllineaDx = False
    Me.EsercizioContabileX1.zCaption = "Esercizio contabile"
    Me.EsercizioContabileX1.zDimensione = BrariZa.Varie.Dimensioni.Font14
    Me.EsercizioContabileX1.zLunLabel = 130
    Me.EsercizioContabileX1.zNomeCampoField = ""
    Me.EsercizioContabileX1.zPriorita = 0
    Me.EsercizioContabileX1.zRecordSource = "select * from esercizicontabili order by dal"
    Me.EsercizioContabileX1.zRsData = ""
    Me.EsercizioContabileX1.zT1Invisible = False
    '
    'LabelChius1
    '
    Me.LabelChius1.AutoScroll = True
    Me.LabelChius1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelChius1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.LabelChius1.Location = New System.Drawing.Point(338, 33)
    Me.LabelChius1.Name = "LabelChius1"
    Me.LabelChius1.Size = New System.Drawing.Size(286, 28)
    Me.LabelChius1.TabIndex = 525
    Me.LabelChius1.zBackColor = System.Drawing.SystemColors.Control
    Me.LabelChius1.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.LabelChius1.zText = "scritture chiusura automatiche NON ancora effettuate"
    Me.LabelChius1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
    '
    'EscludoChiusure1
    '
    Me.EscludoChiusure1.BackColor = System.Drawing.Color.Transparent
    Me.EscludoChiusure1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.EscludoChiusure1.Location = New System.Drawing.Point(342, 61)
    Me.EscludoChiusure1.Name = "EscludoChiusure1"
    Me.EscludoChiusure1.Size = New System.Drawing.Size(160, 20)
    Me.EscludoChiusure1.TabIndex = 523
    Me.EscludoChiusure1.Value = ""
    Me.EscludoChiusure1.zAllineaDx = False
    Me.EscludoChiusure1.zCaption = "Escludo chiusura conti"
    Me.EscludoChiusure1.zColoreBlu = False
    Me.EscludoChiusure1.zDimensione = BrariZa.Varie.Dimensioni.Font8
    Me.EscludoChiusure1.zLunLabel = 100
    Me.EscludoChiusure1.zMaiuscolo = False
    Me.EscludoChiusure1.zMaxDecimali = -1
    Me.EscludoChiusure1.zMaxLength = 32767
    Me.EscludoChiusure1.zMultiLine = False
    Me.EscludoChiusure1.zNomeCampoField = Nothing
    Me.EscludoChiusure1.zNumDecimali = 2
    Me.EscludoChiusure1.zPriorita = 0
    Me.EscludoChiusure1.zRsData = ""
    Me.EscludoChiusure1.zTipo = GetType(Boolean)
    '
    'FrameEsercizio1
    '
    Me.FrameEsercizio1.Controls.Add(Me.Label1)
    Me.FrameEsercizio1.Controls.Add(Me.EscludoChiusure1)
    Me.FrameEsercizio1.Controls.Add(Me.LabelChius1)
    Me.FrameEsercizio1.Controls.Add(Me.EsercizioContabileX1)
    Me.FrameEsercizio1.Controls.Add(Me.AaData1)
    Me.FrameEsercizio1.Controls.Add(Me.DaData1)
    Me.FrameEsercizio1.Controls.Add(Me.LabelApert1)
    Me.FrameEsercizio1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameEsercizio1.Location = New System.Drawing.Point(18, 86)
    Me.FrameEsercizio1.Margin = New System.Windows.Forms.Padding(4)
    Me.FrameEsercizio1.Name = "FrameEsercizio1"
    Me.FrameEsercizio1.Size = New System.Drawing.Size(627, 84)
    Me.FrameEsercizio1.TabIndex = 527
    Me.FrameEsercizio1.zCaption = ""
    Me.FrameEsercizio1.zColore = System.Drawing.Color.Transparent
    Me.FrameEsercizio1.zColoreLabel = System.Drawing.Color.Silver
    Me.FrameEsercizio1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
    Me.FrameEsercizio1.zSpessoreBordo = 1
    Me.FrameEsercizio1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
    Me.FrameEsercizio1.zTred = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Blue
    Me.Label1.Location = New System.Drawing.Point(3, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(27, 25)
    Me.Label1.TabIndex = 526
    Me.Label1.Text = "A"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Blue
    Me.Label3.Location = New System.Drawing.Point(134, 55)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(331, 20)
    Me.Label3.TabIndex = 535
    Me.Label3.Text = "Il confronto viene effettuato tra il periodi A e B"
    '
    'ConfrCostiRicavi
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(659, 384)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.FrameEsercizio2)
    Me.Controls.Add(Me.pVisualizzaSuGriglia)
    Me.Controls.Add(Me.FrameEsercizio1)
    Me.Controls.Add(Me.McHelp1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Name = "ConfrCostiRicavi"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Confronto per periodo dei costi e ricavi "
    Me.FrameEsercizio2.ResumeLayout(False)
    Me.FrameEsercizio2.PerformLayout()
    Me.FrameEsercizio1.ResumeLayout(False)
    Me.FrameEsercizio1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents FrameEsercizio2 As BrariZa.Frame
    Friend WithEvents EscludoChiusure2 As BrariZa.iDatiText
    Friend WithEvents LabelChius2 As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileX2 As BrariZa.RtCombo
    Friend WithEvents AaData2 As BrariZa.iDatiText
    Friend WithEvents DaData2 As BrariZa.iDatiText
    Friend WithEvents LabelApert2 As BrariZa.LabelMultiLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelApert1 As BrariZa.LabelMultiLine
    Friend WithEvents DaData1 As BrariZa.iDatiText
    Friend WithEvents AaData1 As BrariZa.iDatiText
    Friend WithEvents EsercizioContabileX1 As BrariZa.RtCombo
    Friend WithEvents LabelChius1 As BrariZa.LabelMultiLine
    Friend WithEvents EscludoChiusure1 As BrariZa.iDatiText
    Friend WithEvents FrameEsercizio1 As BrariZa.Frame
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
