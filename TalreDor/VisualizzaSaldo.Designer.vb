<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzaSaldo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizzaSaldo))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.SaldoIniz = New BrariZa.McTotali()
        Me.Dare = New BrariZa.McTotali()
        Me.Avere = New BrariZa.McTotali()
        Me.Saldo = New BrariZa.McTotali()
        Me.PAggiorna = New BrariZa.Bottone(Me.components)
        Me.SaldoScadA = New BrariZa.McTotali()
        Me.SaldoScadP = New BrariZa.McTotali()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PDettaglioMovimenti = New BrariZa.Bottone(Me.components)
        Me.PDettaglioScadenze = New BrariZa.Bottone(Me.components)
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.LabelApert = New BrariZa.LabelMultiLine()
        Me.FrameEsercizio.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(389, 12)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(61, 20)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.Visible = False
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        Me.DaData.Location = New System.Drawing.Point(315, 12)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(68, 20)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.Visible = False
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(12, 116)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(137, 21)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Conto"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.CFP.zLunLabel = 50
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(12, 143)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(400, 24)
        Me.Conto.TabIndex = 56
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 65
        Me.Conto.zLunLabel = 50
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
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = False
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(8, 3)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(251, 21)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.EsercizioContabileX.zLunLabel = 95
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'SaldoIniz
        '
        Me.SaldoIniz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaldoIniz.Location = New System.Drawing.Point(334, 12)
        Me.SaldoIniz.Name = "SaldoIniz"
        Me.SaldoIniz.Size = New System.Drawing.Size(142, 16)
        Me.SaldoIniz.TabIndex = 60
        Me.SaldoIniz.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoIniz.Visible = False
        Me.SaldoIniz.zCaption = "saldo iniziale "
        Me.SaldoIniz.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.SaldoIniz.ZLarghezza = 0
        Me.SaldoIniz.zMaschera = "#,###,##0.00"
        '
        'Dare
        '
        Me.Dare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dare.Location = New System.Drawing.Point(334, 26)
        Me.Dare.Name = "Dare"
        Me.Dare.Size = New System.Drawing.Size(143, 16)
        Me.Dare.TabIndex = 61
        Me.Dare.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Dare.Visible = False
        Me.Dare.zCaption = "dare              "
        Me.Dare.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Dare.ZLarghezza = 0
        Me.Dare.zMaschera = "#,###,##0.00"
        '
        'Avere
        '
        Me.Avere.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Avere.Location = New System.Drawing.Point(333, 34)
        Me.Avere.Name = "Avere"
        Me.Avere.Size = New System.Drawing.Size(143, 16)
        Me.Avere.TabIndex = 62
        Me.Avere.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Avere.Visible = False
        Me.Avere.zCaption = "avere            "
        Me.Avere.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Avere.ZLarghezza = 0
        Me.Avere.zMaschera = "#,###,##0.00"
        '
        'Saldo
        '
        Me.Saldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Saldo.Location = New System.Drawing.Point(14, 171)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(226, 21)
        Me.Saldo.TabIndex = 63
        Me.Saldo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Saldo.zCaption = "Saldo contabile"
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.XXlarge
        Me.Saldo.ZLarghezza = 0
        Me.Saldo.zMaschera = "#,###,##0.00"
        '
        'PAggiorna
        '
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PAggiorna.ForeColor = System.Drawing.Color.Black
        Me.PAggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PAggiorna.Location = New System.Drawing.Point(418, 144)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(63, 23)
        Me.PAggiorna.TabIndex = 64
        Me.PAggiorna.Text = "aggiorna"
        Me.PAggiorna.UseVisualStyleBackColor = True
        Me.PAggiorna.zTipo = BrariZa.Bottone.TipiBottone.RiestRicerca
        Me.PAggiorna.zTred = False
        '
        'SaldoScadA
        '
        Me.SaldoScadA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaldoScadA.Location = New System.Drawing.Point(14, 198)
        Me.SaldoScadA.Name = "SaldoScadA"
        Me.SaldoScadA.Size = New System.Drawing.Size(226, 21)
        Me.SaldoScadA.TabIndex = 65
        Me.SaldoScadA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoScadA.zCaption = "Scadenze attive    "
        Me.SaldoScadA.zDimensione = BrariZa.Varie.Dimensioni.Xlarge
        Me.SaldoScadA.ZLarghezza = 0
        Me.SaldoScadA.zMaschera = "#,###,##0.00"
        '
        'SaldoScadP
        '
        Me.SaldoScadP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SaldoScadP.Location = New System.Drawing.Point(14, 225)
        Me.SaldoScadP.Name = "SaldoScadP"
        Me.SaldoScadP.Size = New System.Drawing.Size(226, 21)
        Me.SaldoScadP.TabIndex = 67
        Me.SaldoScadP.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SaldoScadP.zCaption = "Scadenze passive"
        Me.SaldoScadP.zDimensione = BrariZa.Varie.Dimensioni.Xlarge
        Me.SaldoScadP.ZLarghezza = 0
        Me.SaldoScadP.zMaschera = "#,###,##0.00"
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(14, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(249, 30)
        Me.McHelp1.TabIndex = 69
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.McHelp1.zFileDaAprire = ""
        '
        'PDettaglioMovimenti
        '
        Me.PDettaglioMovimenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PDettaglioMovimenti.ForeColor = System.Drawing.Color.Black
        Me.PDettaglioMovimenti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PDettaglioMovimenti.Location = New System.Drawing.Point(279, 171)
        Me.PDettaglioMovimenti.Name = "PDettaglioMovimenti"
        Me.PDettaglioMovimenti.Size = New System.Drawing.Size(181, 21)
        Me.PDettaglioMovimenti.TabIndex = 70
        Me.PDettaglioMovimenti.Text = "Vedi dettaglio movimenti"
        Me.PDettaglioMovimenti.UseVisualStyleBackColor = True
        Me.PDettaglioMovimenti.zTipo = BrariZa.Bottone.TipiBottone.RiestRicerca
        Me.PDettaglioMovimenti.zTred = False
        '
        'PDettaglioScadenze
        '
        Me.PDettaglioScadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PDettaglioScadenze.ForeColor = System.Drawing.Color.Black
        Me.PDettaglioScadenze.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PDettaglioScadenze.Location = New System.Drawing.Point(278, 215)
        Me.PDettaglioScadenze.Name = "PDettaglioScadenze"
        Me.PDettaglioScadenze.Size = New System.Drawing.Size(182, 20)
        Me.PDettaglioScadenze.TabIndex = 71
        Me.PDettaglioScadenze.Text = "Vedi dettaglio scadenze"
        Me.PDettaglioScadenze.UseVisualStyleBackColor = True
        Me.PDettaglioScadenze.zTipo = BrariZa.Bottone.TipiBottone.RiestRicerca
        Me.PDettaglioScadenze.zTred = False
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.EscludoChiusure)
        Me.FrameEsercizio.Controls.Add(Me.LabelChius)
        Me.FrameEsercizio.Controls.Add(Me.LabelApert)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(14, 49)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(562, 62)
        Me.FrameEsercizio.TabIndex = 529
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
        Me.EscludoChiusure.ForeColor = System.Drawing.Color.Red
        Me.EscludoChiusure.Location = New System.Drawing.Point(330, 29)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.Small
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
        Me.LabelChius.Location = New System.Drawing.Point(265, 3)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(294, 27)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        Me.LabelChius.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(3, 27)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(256, 29)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelApert.zText = "LabelApert"
        Me.LabelApert.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'VisualizzaSaldo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 259)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.PDettaglioScadenze)
        Me.Controls.Add(Me.SaldoScadA)
        Me.Controls.Add(Me.PDettaglioMovimenti)
        Me.Controls.Add(Me.SaldoScadP)
        Me.Controls.Add(Me.Saldo)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.PAggiorna)
        Me.Controls.Add(Me.Avere)
        Me.Controls.Add(Me.Dare)
        Me.Controls.Add(Me.SaldoIniz)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.Conto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VisualizzaSaldo"
        Me.Text = "visualizza saldo contabile e saldo scadenze"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents SaldoIniz As BrariZa.McTotali
    Friend WithEvents Dare As BrariZa.McTotali
    Friend WithEvents Avere As BrariZa.McTotali
    Friend WithEvents Saldo As BrariZa.McTotali
    Friend WithEvents PAggiorna As BrariZa.Bottone
    Friend WithEvents SaldoScadA As BrariZa.McTotali
    Friend WithEvents SaldoScadP As BrariZa.McTotali
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents PDettaglioMovimenti As BrariZa.Bottone
    Friend WithEvents PDettaglioScadenze As BrariZa.Bottone
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
End Class
