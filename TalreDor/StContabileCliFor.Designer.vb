<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StContabileCliFor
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

    'Richiesto da Progetta Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Windows Form Designer
    'Può essere modificata in Progetta Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StContabileCliFor))
        Me.ConfermaStampa = New BrariZa.Bottone(Me.components)
        Me.EscludoNonMovimentati = New BrariZa.iDatiText()
        Me.EscludoSaldo0 = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.OptCodice = New System.Windows.Forms.RadioButton()
        Me.OptDescrizione = New System.Windows.Forms.RadioButton()
        Me.EvidenzioAnticipi = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.LabelApert = New BrariZa.LabelMultiLine()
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
        Me.ConfermaStampa.Location = New System.Drawing.Point(153, 349)
        Me.ConfermaStampa.Name = "ConfermaStampa"
        Me.ConfermaStampa.Size = New System.Drawing.Size(168, 33)
        Me.ConfermaStampa.TabIndex = 64
        Me.ConfermaStampa.Text = "Conferma stampa"
        Me.ConfermaStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampa.UseVisualStyleBackColor = True
        Me.ConfermaStampa.zTipo = BrariZa.Bottone.TipiBottone.StampaOK
        Me.ConfermaStampa.zTred = False
        '
        'EscludoNonMovimentati
        '
        Me.EscludoNonMovimentati.BackColor = System.Drawing.Color.Transparent
        Me.EscludoNonMovimentati.Location = New System.Drawing.Point(16, 266)
        Me.EscludoNonMovimentati.Name = "EscludoNonMovimentati"
        Me.EscludoNonMovimentati.Size = New System.Drawing.Size(267, 23)
        Me.EscludoNonMovimentati.TabIndex = 67
        Me.EscludoNonMovimentati.Value = ""
        Me.EscludoNonMovimentati.zAllineaDx = False
        Me.EscludoNonMovimentati.zCaption = "escludo conti non movimentati nel periodo"
        Me.EscludoNonMovimentati.zColoreBlu = False
        Me.EscludoNonMovimentati.zDimensione = BrariZa.Varie.Dimensioni.Visualizza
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
        '
        'EscludoSaldo0
        '
        Me.EscludoSaldo0.BackColor = System.Drawing.Color.Transparent
        Me.EscludoSaldo0.Location = New System.Drawing.Point(16, 286)
        Me.EscludoSaldo0.Name = "EscludoSaldo0"
        Me.EscludoSaldo0.Size = New System.Drawing.Size(220, 23)
        Me.EscludoSaldo0.TabIndex = 68
        Me.EscludoSaldo0.Value = ""
        Me.EscludoSaldo0.zAllineaDx = False
        Me.EscludoSaldo0.zCaption = "escludo conti con saldo=0"
        Me.EscludoSaldo0.zColoreBlu = False
        Me.EscludoSaldo0.zDimensione = BrariZa.Varie.Dimensioni.Visualizza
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
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(12, 193)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(236, 24)
        Me.CFP.TabIndex = 69
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o Fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Visualizza
        Me.CFP.zLunLabel = 130
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0 and cod<>'P'"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(12, 223)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(529, 31)
        Me.Conto.TabIndex = 87
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Solo elementi del conto riepilogativo"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 130
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 1
        Me.Conto.zRecordSource = "select * from zconti where CFP='P'"
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Ricerca piano dei conti"
        Me.Conto.zTrePt = False
        '
        'OptCodice
        '
        Me.OptCodice.AutoSize = True
        Me.OptCodice.Checked = True
        Me.OptCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCodice.Location = New System.Drawing.Point(254, 198)
        Me.OptCodice.Name = "OptCodice"
        Me.OptCodice.Size = New System.Drawing.Size(157, 19)
        Me.OptCodice.TabIndex = 88
        Me.OptCodice.TabStop = True
        Me.OptCodice.Text = "Ordinamento per codice"
        Me.OptCodice.UseVisualStyleBackColor = True
        '
        'OptDescrizione
        '
        Me.OptDescrizione.AutoSize = True
        Me.OptDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDescrizione.Location = New System.Drawing.Point(417, 198)
        Me.OptDescrizione.Name = "OptDescrizione"
        Me.OptDescrizione.Size = New System.Drawing.Size(153, 19)
        Me.OptDescrizione.TabIndex = 89
        Me.OptDescrizione.Text = "Ordinamento per nome"
        Me.OptDescrizione.UseVisualStyleBackColor = True
        '
        'EvidenzioAnticipi
        '
        Me.EvidenzioAnticipi.BackColor = System.Drawing.Color.Transparent
        Me.EvidenzioAnticipi.Location = New System.Drawing.Point(16, 315)
        Me.EvidenzioAnticipi.Name = "EvidenzioAnticipi"
        Me.EvidenzioAnticipi.Size = New System.Drawing.Size(263, 23)
        Me.EvidenzioAnticipi.TabIndex = 92
        Me.EvidenzioAnticipi.Value = ""
        Me.EvidenzioAnticipi.zAllineaDx = False
        Me.EvidenzioAnticipi.zCaption = "Evidenzio anticipi non ancora attribuiti a fatture"
        Me.EvidenzioAnticipi.zColoreBlu = False
        Me.EvidenzioAnticipi.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.EvidenzioAnticipi.zLunLabel = 100
        Me.EvidenzioAnticipi.zMaiuscolo = False
        Me.EvidenzioAnticipi.zMaxDecimali = -1
        Me.EvidenzioAnticipi.zMaxLength = 32767
        Me.EvidenzioAnticipi.zMultiLine = False
        Me.EvidenzioAnticipi.zNomeCampoField = Nothing
        Me.EvidenzioAnticipi.zNumDecimali = 2
        Me.EvidenzioAnticipi.zPriorita = 0
        Me.EvidenzioAnticipi.zRsData = ""
        Me.EvidenzioAnticipi.zTipo = GetType(Boolean)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(16, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(395, 40)
        Me.McHelp1.TabIndex = 93
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Visualizza
        Me.McHelp1.zFileDaAprire = ""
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
        Me.FrameEsercizio.Location = New System.Drawing.Point(16, 79)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(633, 81)
        Me.FrameEsercizio.TabIndex = 528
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
        Me.EscludoChiusure.Location = New System.Drawing.Point(335, 61)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(321, 30)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(309, 33)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 4)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(320, 21)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Visualizza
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
        Me.AaData.Location = New System.Drawing.Point(419, 3)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(71, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(335, 3)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(78, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        '
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(3, 30)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(333, 38)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelApert.zText = "LabelApert"
        '
        'StContabileCliFor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 407)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.EvidenzioAnticipi)
        Me.Controls.Add(Me.OptDescrizione)
        Me.Controls.Add(Me.OptCodice)
        Me.Controls.Add(Me.EscludoNonMovimentati)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.EscludoSaldo0)
        Me.Controls.Add(Me.ConfermaStampa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StContabileCliFor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Situazione contabile clienti e fornitori"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents ConfermaStampa As BrariZa.Bottone
    Friend WithEvents EscludoNonMovimentati As BrariZa.iDatiText
    Friend WithEvents EscludoSaldo0 As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents OptCodice As System.Windows.Forms.RadioButton
    Friend WithEvents OptDescrizione As System.Windows.Forms.RadioButton
    Friend WithEvents EvidenzioAnticipi As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
End Class
