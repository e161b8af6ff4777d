<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChiusuraEconomici1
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChiusuraEconomici1))
        Me.DtRegChiusEconomici = New BrariZa.iDatiText()
        Me.PConfermaChiusEconomici = New BrariZa.Bottone(Me.components)
        Me.ContoUtilePerdita = New BrariZa.Rt()
        Me.ContoProfittiPerdite = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.CausaleC90 = New BrariZa.Rt()
        Me.CausaleC80 = New BrariZa.Rt()
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.FrameEsercizio.SuspendLayout()
        Me.SuspendLayout()
        '
        'DtRegChiusEconomici
        '
        Me.DtRegChiusEconomici.BackColor = System.Drawing.Color.Transparent
        Me.DtRegChiusEconomici.Location = New System.Drawing.Point(31, 125)
        Me.DtRegChiusEconomici.Name = "DtRegChiusEconomici"
        Me.DtRegChiusEconomici.Size = New System.Drawing.Size(343, 24)
        Me.DtRegChiusEconomici.TabIndex = 120
        Me.DtRegChiusEconomici.Value = ""
        Me.DtRegChiusEconomici.zAllineaDx = False
        Me.DtRegChiusEconomici.zCaption = "Data registrazione"
        Me.DtRegChiusEconomici.zColoreBlu = False
        Me.DtRegChiusEconomici.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DtRegChiusEconomici.zLunLabel = 270
        Me.DtRegChiusEconomici.zMaiuscolo = False
        Me.DtRegChiusEconomici.zMaxDecimali = -1
        Me.DtRegChiusEconomici.zMaxLength = 32767
        Me.DtRegChiusEconomici.zMultiLine = False
        Me.DtRegChiusEconomici.zNomeCampoField = Nothing
        Me.DtRegChiusEconomici.zNumDecimali = 0
        Me.DtRegChiusEconomici.zPriorita = 0
        Me.DtRegChiusEconomici.zRsData = ""
        Me.DtRegChiusEconomici.zTipo = GetType(Date)
        '
        'PConfermaChiusEconomici
        '
        Me.PConfermaChiusEconomici.AutoSize = True
        Me.PConfermaChiusEconomici.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaChiusEconomici.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaChiusEconomici.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaChiusEconomici.Image = CType(resources.GetObject("PConfermaChiusEconomici.Image"), System.Drawing.Image)
        Me.PConfermaChiusEconomici.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaChiusEconomici.Location = New System.Drawing.Point(31, 309)
        Me.PConfermaChiusEconomici.Name = "PConfermaChiusEconomici"
        Me.PConfermaChiusEconomici.Size = New System.Drawing.Size(541, 33)
        Me.PConfermaChiusEconomici.TabIndex = 114
        Me.PConfermaChiusEconomici.Text = "Conferma chiusura conto economico e rilevamento utile esercizio"
        Me.PConfermaChiusEconomici.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaChiusEconomici.UseVisualStyleBackColor = True
        Me.PConfermaChiusEconomici.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PConfermaChiusEconomici.zTred = False
        '
        'ContoUtilePerdita
        '
        Me.ContoUtilePerdita.BackColor = System.Drawing.Color.Transparent
        Me.ContoUtilePerdita.Location = New System.Drawing.Point(31, 233)
        Me.ContoUtilePerdita.Name = "ContoUtilePerdita"
        Me.ContoUtilePerdita.Size = New System.Drawing.Size(688, 23)
        Me.ContoUtilePerdita.TabIndex = 112
        Me.ContoUtilePerdita.Value = ""
        Me.ContoUtilePerdita.zAllineaDx = False
        Me.ContoUtilePerdita.zCaption = "Contropartita utile o perdita esercizio"
        Me.ContoUtilePerdita.zColoreBlu = False
        Me.ContoUtilePerdita.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ContoUtilePerdita.zEsceAncheSeNonEsiste = False
        Me.ContoUtilePerdita.zEventoBinocolo = True
        Me.ContoUtilePerdita.zINIfile = "ChiusureAperture,ContoUtilePerdita"
        Me.ContoUtilePerdita.zLunCod = 80
        Me.ContoUtilePerdita.zLunLabel = 270
        Me.ContoUtilePerdita.zMaiuscolo = True
        Me.ContoUtilePerdita.zMaxLength = 32767
        Me.ContoUtilePerdita.zNomeCampoDescr = "Descrizione1"
        Me.ContoUtilePerdita.zNomeCampoDescr1 = ""
        Me.ContoUtilePerdita.zNomeCampoField = ""
        Me.ContoUtilePerdita.zNomeCampoIngresso = "cod"
        Me.ContoUtilePerdita.zObbligatorio = False
        Me.ContoUtilePerdita.zOrderBy = "cod"
        Me.ContoUtilePerdita.zOrdineDescrescente = False
        Me.ContoUtilePerdita.zPriorita = 0
        Me.ContoUtilePerdita.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoUtilePerdita.zRsData = ""
        Me.ContoUtilePerdita.zSt = Nothing
        Me.ContoUtilePerdita.zTipo = GetType(String)
        Me.ContoUtilePerdita.zTitolo = ""
        Me.ContoUtilePerdita.zTrePt = False
        '
        'ContoProfittiPerdite
        '
        Me.ContoProfittiPerdite.BackColor = System.Drawing.Color.Transparent
        Me.ContoProfittiPerdite.Location = New System.Drawing.Point(31, 155)
        Me.ContoProfittiPerdite.Name = "ContoProfittiPerdite"
        Me.ContoProfittiPerdite.Size = New System.Drawing.Size(688, 38)
        Me.ContoProfittiPerdite.TabIndex = 110
        Me.ContoProfittiPerdite.Value = ""
        Me.ContoProfittiPerdite.zAllineaDx = False
        Me.ContoProfittiPerdite.zCaption = "Contropartita per giro costi e ricavi    (Conto economico finale o perdite/prof" & _
    "itti)"
        Me.ContoProfittiPerdite.zColoreBlu = False
        Me.ContoProfittiPerdite.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ContoProfittiPerdite.zEsceAncheSeNonEsiste = False
        Me.ContoProfittiPerdite.zEventoBinocolo = True
        Me.ContoProfittiPerdite.zINIfile = "ChiusureAperture,ContoProfittiPerdite"
        Me.ContoProfittiPerdite.zLunCod = 80
        Me.ContoProfittiPerdite.zLunLabel = 270
        Me.ContoProfittiPerdite.zMaiuscolo = True
        Me.ContoProfittiPerdite.zMaxLength = 32767
        Me.ContoProfittiPerdite.zNomeCampoDescr = "Descrizione1"
        Me.ContoProfittiPerdite.zNomeCampoDescr1 = ""
        Me.ContoProfittiPerdite.zNomeCampoField = ""
        Me.ContoProfittiPerdite.zNomeCampoIngresso = "cod"
        Me.ContoProfittiPerdite.zObbligatorio = False
        Me.ContoProfittiPerdite.zOrderBy = "cod"
        Me.ContoProfittiPerdite.zOrdineDescrescente = False
        Me.ContoProfittiPerdite.zPriorita = 0
        Me.ContoProfittiPerdite.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoProfittiPerdite.zRsData = ""
        Me.ContoProfittiPerdite.zSt = Nothing
        Me.ContoProfittiPerdite.zTipo = GetType(String)
        Me.ContoProfittiPerdite.zTitolo = ""
        Me.ContoProfittiPerdite.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Enabled = False
        Me.AnnoX.Location = New System.Drawing.Point(517, 7)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(106, 20)
        Me.AnnoX.TabIndex = 43
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 40
        Me.AnnoX.zMaiuscolo = True
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = True
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = False
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from anni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zTrePt = False
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(4, 2)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(444, 28)
        Me.EsercizioContabileX.TabIndex = 60
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile da chiudere"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EsercizioContabileX.zLunLabel = 210
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'CausaleC90
        '
        Me.CausaleC90.BackColor = System.Drawing.Color.Transparent
        Me.CausaleC90.Location = New System.Drawing.Point(31, 195)
        Me.CausaleC90.Name = "CausaleC90"
        Me.CausaleC90.Size = New System.Drawing.Size(688, 23)
        Me.CausaleC90.TabIndex = 124
        Me.CausaleC90.Value = ""
        Me.CausaleC90.zAllineaDx = False
        Me.CausaleC90.zCaption = "Causale per giro costi e ricavi"
        Me.CausaleC90.zColoreBlu = False
        Me.CausaleC90.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CausaleC90.zEsceAncheSeNonEsiste = False
        Me.CausaleC90.zEventoBinocolo = False
        Me.CausaleC90.zINIfile = "ChiusureAperture,CausaleChiusEcon"
        Me.CausaleC90.zLunCod = 80
        Me.CausaleC90.zLunLabel = 270
        Me.CausaleC90.zMaiuscolo = True
        Me.CausaleC90.zMaxLength = 32767
        Me.CausaleC90.zNomeCampoDescr = "Descrizione"
        Me.CausaleC90.zNomeCampoDescr1 = ""
        Me.CausaleC90.zNomeCampoField = ""
        Me.CausaleC90.zNomeCampoIngresso = "Cod"
        Me.CausaleC90.zObbligatorio = False
        Me.CausaleC90.zOrderBy = "Cod"
        Me.CausaleC90.zOrdineDescrescente = False
        Me.CausaleC90.zPriorita = 0
        Me.CausaleC90.zRecordSource = "select * from causaliArt"
        Me.CausaleC90.zRsData = "TaInte"
        Me.CausaleC90.zSt = Nothing
        Me.CausaleC90.zTipo = GetType(String)
        Me.CausaleC90.zTitolo = ""
        Me.CausaleC90.zTrePt = False
        '
        'CausaleC80
        '
        Me.CausaleC80.BackColor = System.Drawing.Color.Transparent
        Me.CausaleC80.Location = New System.Drawing.Point(31, 262)
        Me.CausaleC80.Name = "CausaleC80"
        Me.CausaleC80.Size = New System.Drawing.Size(688, 23)
        Me.CausaleC80.TabIndex = 125
        Me.CausaleC80.Value = ""
        Me.CausaleC80.zAllineaDx = False
        Me.CausaleC80.zCaption = "Causale giro utile o perdita esercizio"
        Me.CausaleC80.zColoreBlu = False
        Me.CausaleC80.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CausaleC80.zEsceAncheSeNonEsiste = False
        Me.CausaleC80.zEventoBinocolo = False
        Me.CausaleC80.zINIfile = "ChiusureAperture,CausaleGiroUtilePerdita"
        Me.CausaleC80.zLunCod = 80
        Me.CausaleC80.zLunLabel = 270
        Me.CausaleC80.zMaiuscolo = True
        Me.CausaleC80.zMaxLength = 32767
        Me.CausaleC80.zNomeCampoDescr = "Descrizione"
        Me.CausaleC80.zNomeCampoDescr1 = ""
        Me.CausaleC80.zNomeCampoField = ""
        Me.CausaleC80.zNomeCampoIngresso = "Cod"
        Me.CausaleC80.zObbligatorio = False
        Me.CausaleC80.zOrderBy = "Cod"
        Me.CausaleC80.zOrdineDescrescente = False
        Me.CausaleC80.zPriorita = 0
        Me.CausaleC80.zRecordSource = "select * from causaliArt"
        Me.CausaleC80.zRsData = "TaInte"
        Me.CausaleC80.zSt = Nothing
        Me.CausaleC80.zTipo = GetType(String)
        Me.CausaleC80.zTitolo = ""
        Me.CausaleC80.zTrePt = False
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.AnnoX)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Enabled = False
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(32, 71)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(626, 33)
        Me.FrameEsercizio.TabIndex = 545
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizio.zTred = False
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(12, 12)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(391, 40)
        Me.McHelp3.TabIndex = 546
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp3.zFileDaAprire = "ChiusureAperture-McHelp.html"
        '
        'ChiusuraEconomici1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 376)
        Me.Controls.Add(Me.McHelp3)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.CausaleC80)
        Me.Controls.Add(Me.CausaleC90)
        Me.Controls.Add(Me.ContoProfittiPerdite)
        Me.Controls.Add(Me.ContoUtilePerdita)
        Me.Controls.Add(Me.DtRegChiusEconomici)
        Me.Controls.Add(Me.PConfermaChiusEconomici)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChiusuraEconomici1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rilevamento utile esercizio e chiusura conto economico"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents ContoProfittiPerdite As BrariZa.Rt
    Friend WithEvents ContoUtilePerdita As BrariZa.Rt
    Friend WithEvents PConfermaChiusEconomici As BrariZa.Bottone
    Friend WithEvents DtRegChiusEconomici As BrariZa.iDatiText
    Friend WithEvents CausaleC90 As BrariZa.Rt
    Friend WithEvents CausaleC80 As BrariZa.Rt
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents McHelp3 As BrariZa.McHelp
End Class
