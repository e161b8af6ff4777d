<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChiusuraPatrimoniali1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChiusuraPatrimoniali1))
        Me.FrameApertPatrimoniali = New BrariZa.Frame()
        Me.ContropApertPatrimoniali = New BrariZa.Rt()
        Me.CausaleApertura = New BrariZa.Rt()
        Me.DtRegApertPatrimoniali = New BrariZa.iDatiText()
        Me.LabelEsercizioApertura = New BrariZa.Label(Me.components)
        Me.FrameChiusPatrimoniali = New BrariZa.Frame()
        Me.DtRegChiusPatrimoniali = New BrariZa.iDatiText()
        Me.CausaleChiusPatrimoniali = New BrariZa.Rt()
        Me.ContropChiusPatrimoniali = New BrariZa.Rt()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.AnnoX = New BrariZa.Rt()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.PConfermaApertPatrimoniali = New BrariZa.Bottone(Me.components)
        Me.Definitivo = New BrariZa.iDatiText()
        Me.NuovoEsercizioAaData = New BrariZa.iDatiText()
        Me.AnnoNuovoEsercizio = New BrariZa.Rt()
        Me.NuovoEsercizioDaData = New BrariZa.iDatiText()
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FrameApertPatrimoniali.SuspendLayout()
        Me.FrameChiusPatrimoniali.SuspendLayout()
        Me.FrameEsercizio.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameApertPatrimoniali
        '
        Me.FrameApertPatrimoniali.Controls.Add(Me.ContropApertPatrimoniali)
        Me.FrameApertPatrimoniali.Controls.Add(Me.CausaleApertura)
        Me.FrameApertPatrimoniali.Controls.Add(Me.DtRegApertPatrimoniali)
        Me.FrameApertPatrimoniali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameApertPatrimoniali.Location = New System.Drawing.Point(31, 264)
        Me.FrameApertPatrimoniali.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameApertPatrimoniali.Name = "FrameApertPatrimoniali"
        Me.FrameApertPatrimoniali.Size = New System.Drawing.Size(625, 103)
        Me.FrameApertPatrimoniali.TabIndex = 130
        Me.FrameApertPatrimoniali.zCaption = "Apertura conti"
        Me.FrameApertPatrimoniali.zColore = System.Drawing.Color.Transparent
        Me.FrameApertPatrimoniali.zColoreLabel = System.Drawing.Color.SaddleBrown
        Me.FrameApertPatrimoniali.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameApertPatrimoniali.zSpessoreBordo = 1
        Me.FrameApertPatrimoniali.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameApertPatrimoniali.zTred = False
        '
        'ContropApertPatrimoniali
        '
        Me.ContropApertPatrimoniali.BackColor = System.Drawing.Color.Transparent
        Me.ContropApertPatrimoniali.Location = New System.Drawing.Point(10, 42)
        Me.ContropApertPatrimoniali.Name = "ContropApertPatrimoniali"
        Me.ContropApertPatrimoniali.Size = New System.Drawing.Size(598, 25)
        Me.ContropApertPatrimoniali.TabIndex = 109
        Me.ContropApertPatrimoniali.Value = ""
        Me.ContropApertPatrimoniali.zAllineaDx = False
        Me.ContropApertPatrimoniali.zCaption = "Contropartita"
        Me.ContropApertPatrimoniali.zColoreBlu = False
        Me.ContropApertPatrimoniali.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContropApertPatrimoniali.zEsceAncheSeNonEsiste = False
        Me.ContropApertPatrimoniali.zEventoBinocolo = True
        Me.ContropApertPatrimoniali.zINIfile = "ChiusureAperture,ContropApertPatrimoniali"
        Me.ContropApertPatrimoniali.zLunCod = 80
        Me.ContropApertPatrimoniali.zLunLabel = 150
        Me.ContropApertPatrimoniali.zMaiuscolo = False
        Me.ContropApertPatrimoniali.zMaxLength = 32767
        Me.ContropApertPatrimoniali.zNomeCampoDescr = "Descrizione1"
        Me.ContropApertPatrimoniali.zNomeCampoDescr1 = ""
        Me.ContropApertPatrimoniali.zNomeCampoField = ""
        Me.ContropApertPatrimoniali.zNomeCampoIngresso = "cod"
        Me.ContropApertPatrimoniali.zObbligatorio = False
        Me.ContropApertPatrimoniali.zOrderBy = "cod"
        Me.ContropApertPatrimoniali.zOrdineDescrescente = False
        Me.ContropApertPatrimoniali.zPriorita = 0
        Me.ContropApertPatrimoniali.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContropApertPatrimoniali.zRsData = ""
        Me.ContropApertPatrimoniali.zSt = Nothing
        Me.ContropApertPatrimoniali.zTipo = GetType(String)
        Me.ContropApertPatrimoniali.zTitolo = ""
        Me.ContropApertPatrimoniali.zTrePt = False
        '
        'CausaleApertura
        '
        Me.CausaleApertura.BackColor = System.Drawing.Color.Transparent
        Me.CausaleApertura.Enabled = False
        Me.CausaleApertura.Location = New System.Drawing.Point(10, 71)
        Me.CausaleApertura.Name = "CausaleApertura"
        Me.CausaleApertura.Size = New System.Drawing.Size(596, 23)
        Me.CausaleApertura.TabIndex = 129
        Me.CausaleApertura.Value = ""
        Me.CausaleApertura.zAllineaDx = False
        Me.CausaleApertura.zCaption = "Causale"
        Me.CausaleApertura.zColoreBlu = False
        Me.CausaleApertura.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CausaleApertura.zEsceAncheSeNonEsiste = False
        Me.CausaleApertura.zEventoBinocolo = False
        Me.CausaleApertura.zINIfile = "ChiusureAperture,CausaleProfittiPerdite"
        Me.CausaleApertura.zLunCod = 80
        Me.CausaleApertura.zLunLabel = 150
        Me.CausaleApertura.zMaiuscolo = True
        Me.CausaleApertura.zMaxLength = 32767
        Me.CausaleApertura.zNomeCampoDescr = "Descrizione"
        Me.CausaleApertura.zNomeCampoDescr1 = ""
        Me.CausaleApertura.zNomeCampoField = ""
        Me.CausaleApertura.zNomeCampoIngresso = "Cod"
        Me.CausaleApertura.zObbligatorio = False
        Me.CausaleApertura.zOrderBy = "Cod"
        Me.CausaleApertura.zOrdineDescrescente = False
        Me.CausaleApertura.zPriorita = 0
        Me.CausaleApertura.zRecordSource = "select * from causaliArt"
        Me.CausaleApertura.zRsData = "TaInte"
        Me.CausaleApertura.zSt = Nothing
        Me.CausaleApertura.zTipo = GetType(String)
        Me.CausaleApertura.zTitolo = ""
        Me.CausaleApertura.zTrePt = False
        '
        'DtRegApertPatrimoniali
        '
        Me.DtRegApertPatrimoniali.BackColor = System.Drawing.Color.Transparent
        Me.DtRegApertPatrimoniali.Location = New System.Drawing.Point(10, 16)
        Me.DtRegApertPatrimoniali.Name = "DtRegApertPatrimoniali"
        Me.DtRegApertPatrimoniali.Size = New System.Drawing.Size(212, 23)
        Me.DtRegApertPatrimoniali.TabIndex = 119
        Me.DtRegApertPatrimoniali.Value = ""
        Me.DtRegApertPatrimoniali.zAllineaDx = False
        Me.DtRegApertPatrimoniali.zCaption = "Data registrazione"
        Me.DtRegApertPatrimoniali.zColoreBlu = False
        Me.DtRegApertPatrimoniali.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtRegApertPatrimoniali.zLunLabel = 150
        Me.DtRegApertPatrimoniali.zMaiuscolo = False
        Me.DtRegApertPatrimoniali.zMaxDecimali = -1
        Me.DtRegApertPatrimoniali.zMaxLength = 32767
        Me.DtRegApertPatrimoniali.zMultiLine = False
        Me.DtRegApertPatrimoniali.zNomeCampoField = Nothing
        Me.DtRegApertPatrimoniali.zNumDecimali = 0
        Me.DtRegApertPatrimoniali.zPriorita = 0
        Me.DtRegApertPatrimoniali.zRsData = ""
        Me.DtRegApertPatrimoniali.zTipo = GetType(Date)
        '
        'LabelEsercizioApertura
        '
        Me.LabelEsercizioApertura.AutoSize = True
        Me.LabelEsercizioApertura.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelEsercizioApertura.Location = New System.Drawing.Point(352, 8)
        Me.LabelEsercizioApertura.Name = "LabelEsercizioApertura"
        Me.LabelEsercizioApertura.Size = New System.Drawing.Size(114, 13)
        Me.LabelEsercizioApertura.TabIndex = 122
        Me.LabelEsercizioApertura.Text = "LabelEsercizioApertura"
        Me.LabelEsercizioApertura.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'FrameChiusPatrimoniali
        '
        Me.FrameChiusPatrimoniali.Controls.Add(Me.DtRegChiusPatrimoniali)
        Me.FrameChiusPatrimoniali.Controls.Add(Me.CausaleChiusPatrimoniali)
        Me.FrameChiusPatrimoniali.Controls.Add(Me.ContropChiusPatrimoniali)
        Me.FrameChiusPatrimoniali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameChiusPatrimoniali.Location = New System.Drawing.Point(32, 154)
        Me.FrameChiusPatrimoniali.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameChiusPatrimoniali.Name = "FrameChiusPatrimoniali"
        Me.FrameChiusPatrimoniali.Size = New System.Drawing.Size(625, 102)
        Me.FrameChiusPatrimoniali.TabIndex = 128
        Me.FrameChiusPatrimoniali.zCaption = "Chisusura conti "
        Me.FrameChiusPatrimoniali.zColore = System.Drawing.Color.Transparent
        Me.FrameChiusPatrimoniali.zColoreLabel = System.Drawing.Color.SaddleBrown
        Me.FrameChiusPatrimoniali.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameChiusPatrimoniali.zSpessoreBordo = 1
        Me.FrameChiusPatrimoniali.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameChiusPatrimoniali.zTred = False
        '
        'DtRegChiusPatrimoniali
        '
        Me.DtRegChiusPatrimoniali.BackColor = System.Drawing.Color.Transparent
        Me.DtRegChiusPatrimoniali.Location = New System.Drawing.Point(10, 14)
        Me.DtRegChiusPatrimoniali.Name = "DtRegChiusPatrimoniali"
        Me.DtRegChiusPatrimoniali.Size = New System.Drawing.Size(212, 23)
        Me.DtRegChiusPatrimoniali.TabIndex = 120
        Me.DtRegChiusPatrimoniali.Value = ""
        Me.DtRegChiusPatrimoniali.zAllineaDx = False
        Me.DtRegChiusPatrimoniali.zCaption = "Data registrazione"
        Me.DtRegChiusPatrimoniali.zColoreBlu = False
        Me.DtRegChiusPatrimoniali.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DtRegChiusPatrimoniali.zLunLabel = 150
        Me.DtRegChiusPatrimoniali.zMaiuscolo = False
        Me.DtRegChiusPatrimoniali.zMaxDecimali = -1
        Me.DtRegChiusPatrimoniali.zMaxLength = 32767
        Me.DtRegChiusPatrimoniali.zMultiLine = False
        Me.DtRegChiusPatrimoniali.zNomeCampoField = Nothing
        Me.DtRegChiusPatrimoniali.zNumDecimali = 0
        Me.DtRegChiusPatrimoniali.zPriorita = 0
        Me.DtRegChiusPatrimoniali.zRsData = ""
        Me.DtRegChiusPatrimoniali.zTipo = GetType(Date)
        '
        'CausaleChiusPatrimoniali
        '
        Me.CausaleChiusPatrimoniali.BackColor = System.Drawing.Color.Transparent
        Me.CausaleChiusPatrimoniali.Location = New System.Drawing.Point(10, 70)
        Me.CausaleChiusPatrimoniali.Name = "CausaleChiusPatrimoniali"
        Me.CausaleChiusPatrimoniali.Size = New System.Drawing.Size(596, 23)
        Me.CausaleChiusPatrimoniali.TabIndex = 112
        Me.CausaleChiusPatrimoniali.Value = ""
        Me.CausaleChiusPatrimoniali.zAllineaDx = False
        Me.CausaleChiusPatrimoniali.zCaption = "Causale"
        Me.CausaleChiusPatrimoniali.zColoreBlu = False
        Me.CausaleChiusPatrimoniali.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CausaleChiusPatrimoniali.zEsceAncheSeNonEsiste = False
        Me.CausaleChiusPatrimoniali.zEventoBinocolo = False
        Me.CausaleChiusPatrimoniali.zINIfile = "ChiusureAperture,CausaleChiusPatrimoniali"
        Me.CausaleChiusPatrimoniali.zLunCod = 80
        Me.CausaleChiusPatrimoniali.zLunLabel = 150
        Me.CausaleChiusPatrimoniali.zMaiuscolo = True
        Me.CausaleChiusPatrimoniali.zMaxLength = 32767
        Me.CausaleChiusPatrimoniali.zNomeCampoDescr = "Descrizione"
        Me.CausaleChiusPatrimoniali.zNomeCampoDescr1 = ""
        Me.CausaleChiusPatrimoniali.zNomeCampoField = ""
        Me.CausaleChiusPatrimoniali.zNomeCampoIngresso = "Cod"
        Me.CausaleChiusPatrimoniali.zObbligatorio = False
        Me.CausaleChiusPatrimoniali.zOrderBy = "Cod"
        Me.CausaleChiusPatrimoniali.zOrdineDescrescente = False
        Me.CausaleChiusPatrimoniali.zPriorita = 0
        Me.CausaleChiusPatrimoniali.zRecordSource = "select * from causaliArt"
        Me.CausaleChiusPatrimoniali.zRsData = "TaInte"
        Me.CausaleChiusPatrimoniali.zSt = Nothing
        Me.CausaleChiusPatrimoniali.zTipo = GetType(String)
        Me.CausaleChiusPatrimoniali.zTitolo = ""
        Me.CausaleChiusPatrimoniali.zTrePt = False
        '
        'ContropChiusPatrimoniali
        '
        Me.ContropChiusPatrimoniali.BackColor = System.Drawing.Color.Transparent
        Me.ContropChiusPatrimoniali.Location = New System.Drawing.Point(10, 39)
        Me.ContropChiusPatrimoniali.Name = "ContropChiusPatrimoniali"
        Me.ContropChiusPatrimoniali.Size = New System.Drawing.Size(598, 25)
        Me.ContropChiusPatrimoniali.TabIndex = 110
        Me.ContropChiusPatrimoniali.Value = ""
        Me.ContropChiusPatrimoniali.zAllineaDx = False
        Me.ContropChiusPatrimoniali.zCaption = "Contropartita"
        Me.ContropChiusPatrimoniali.zColoreBlu = False
        Me.ContropChiusPatrimoniali.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContropChiusPatrimoniali.zEsceAncheSeNonEsiste = False
        Me.ContropChiusPatrimoniali.zEventoBinocolo = True
        Me.ContropChiusPatrimoniali.zINIfile = "ChiusureAperture,ContropChiusPatrimoniali"
        Me.ContropChiusPatrimoniali.zLunCod = 80
        Me.ContropChiusPatrimoniali.zLunLabel = 150
        Me.ContropChiusPatrimoniali.zMaiuscolo = True
        Me.ContropChiusPatrimoniali.zMaxLength = 32767
        Me.ContropChiusPatrimoniali.zNomeCampoDescr = "Descrizione1"
        Me.ContropChiusPatrimoniali.zNomeCampoDescr1 = ""
        Me.ContropChiusPatrimoniali.zNomeCampoField = ""
        Me.ContropChiusPatrimoniali.zNomeCampoIngresso = "cod"
        Me.ContropChiusPatrimoniali.zObbligatorio = False
        Me.ContropChiusPatrimoniali.zOrderBy = "cod"
        Me.ContropChiusPatrimoniali.zOrdineDescrescente = False
        Me.ContropChiusPatrimoniali.zPriorita = 0
        Me.ContropChiusPatrimoniali.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContropChiusPatrimoniali.zRsData = ""
        Me.ContropChiusPatrimoniali.zSt = Nothing
        Me.ContropChiusPatrimoniali.zTipo = GetType(String)
        Me.ContropChiusPatrimoniali.zTitolo = ""
        Me.ContropChiusPatrimoniali.zTrePt = False
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 2)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(421, 28)
        Me.EsercizioContabileX.TabIndex = 60
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile da chiudere"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.EsercizioContabileX.zLunLabel = 210
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Enabled = False
        Me.AnnoX.Location = New System.Drawing.Point(519, 7)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(106, 20)
        Me.AnnoX.TabIndex = 43
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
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
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(12, 12)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(416, 40)
        Me.McHelp3.TabIndex = 126
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp3.zFileDaAprire = "ChiusureAperture-McHelp.html"
        '
        'PConfermaApertPatrimoniali
        '
        Me.PConfermaApertPatrimoniali.AutoSize = True
        Me.PConfermaApertPatrimoniali.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaApertPatrimoniali.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaApertPatrimoniali.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaApertPatrimoniali.Image = CType(resources.GetObject("PConfermaApertPatrimoniali.Image"), System.Drawing.Image)
        Me.PConfermaApertPatrimoniali.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaApertPatrimoniali.Location = New System.Drawing.Point(31, 374)
        Me.PConfermaApertPatrimoniali.Name = "PConfermaApertPatrimoniali"
        Me.PConfermaApertPatrimoniali.Size = New System.Drawing.Size(603, 33)
        Me.PConfermaApertPatrimoniali.TabIndex = 115
        Me.PConfermaApertPatrimoniali.Text = "Conferma Chiusura ed apertura provvisoria o definitiva XXXXXXXXXXXXX"
        Me.PConfermaApertPatrimoniali.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaApertPatrimoniali.UseVisualStyleBackColor = True
        Me.PConfermaApertPatrimoniali.zTipo = BrariZa.Bottone.TipiBottone.Varie
        Me.PConfermaApertPatrimoniali.zTred = False
        '
        'Definitivo
        '
        Me.Definitivo.BackColor = System.Drawing.Color.Transparent
        Me.Definitivo.Location = New System.Drawing.Point(483, 8)
        Me.Definitivo.Name = "Definitivo"
        Me.Definitivo.Size = New System.Drawing.Size(115, 18)
        Me.Definitivo.TabIndex = 110
        Me.Definitivo.Value = ""
        Me.Definitivo.zAllineaDx = False
        Me.Definitivo.zCaption = "Apertura conti definitiva"
        Me.Definitivo.zColoreBlu = False
        Me.Definitivo.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Definitivo.zLunLabel = 100
        Me.Definitivo.zMaiuscolo = False
        Me.Definitivo.zMaxDecimali = -1
        Me.Definitivo.zMaxLength = 32767
        Me.Definitivo.zMultiLine = False
        Me.Definitivo.zNomeCampoField = Nothing
        Me.Definitivo.zNumDecimali = 2
        Me.Definitivo.zPriorita = 0
        Me.Definitivo.zRsData = ""
        Me.Definitivo.zTipo = GetType(Boolean)
        '
        'NuovoEsercizioAaData
        '
        Me.NuovoEsercizioAaData.BackColor = System.Drawing.Color.Transparent
        Me.NuovoEsercizioAaData.Location = New System.Drawing.Point(112, 3)
        Me.NuovoEsercizioAaData.Name = "NuovoEsercizioAaData"
        Me.NuovoEsercizioAaData.Size = New System.Drawing.Size(103, 28)
        Me.NuovoEsercizioAaData.TabIndex = 543
        Me.NuovoEsercizioAaData.Value = ""
        Me.NuovoEsercizioAaData.zAllineaDx = False
        Me.NuovoEsercizioAaData.zCaption = "NuovoEsercizioAaData"
        Me.NuovoEsercizioAaData.zColoreBlu = False
        Me.NuovoEsercizioAaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.NuovoEsercizioAaData.zLunLabel = 60
        Me.NuovoEsercizioAaData.zMaiuscolo = False
        Me.NuovoEsercizioAaData.zMaxDecimali = -1
        Me.NuovoEsercizioAaData.zMaxLength = 32767
        Me.NuovoEsercizioAaData.zMultiLine = False
        Me.NuovoEsercizioAaData.zNomeCampoField = Nothing
        Me.NuovoEsercizioAaData.zNumDecimali = 0
        Me.NuovoEsercizioAaData.zPriorita = 0
        Me.NuovoEsercizioAaData.zRsData = ""
        Me.NuovoEsercizioAaData.zTipo = GetType(Date)
        '
        'AnnoNuovoEsercizio
        '
        Me.AnnoNuovoEsercizio.BackColor = System.Drawing.Color.Transparent
        Me.AnnoNuovoEsercizio.Location = New System.Drawing.Point(221, 3)
        Me.AnnoNuovoEsercizio.Name = "AnnoNuovoEsercizio"
        Me.AnnoNuovoEsercizio.Size = New System.Drawing.Size(103, 26)
        Me.AnnoNuovoEsercizio.TabIndex = 540
        Me.AnnoNuovoEsercizio.Value = ""
        Me.AnnoNuovoEsercizio.zAllineaDx = False
        Me.AnnoNuovoEsercizio.zCaption = "AnnoNuovoEsercizio"
        Me.AnnoNuovoEsercizio.zColoreBlu = False
        Me.AnnoNuovoEsercizio.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AnnoNuovoEsercizio.zEsceAncheSeNonEsiste = False
        Me.AnnoNuovoEsercizio.zEventoBinocolo = False
        Me.AnnoNuovoEsercizio.zINIfile = ""
        Me.AnnoNuovoEsercizio.zLunCod = 40
        Me.AnnoNuovoEsercizio.zLunLabel = 62
        Me.AnnoNuovoEsercizio.zMaiuscolo = True
        Me.AnnoNuovoEsercizio.zMaxLength = 32767
        Me.AnnoNuovoEsercizio.zNomeCampoDescr = "anno"
        Me.AnnoNuovoEsercizio.zNomeCampoDescr1 = ""
        Me.AnnoNuovoEsercizio.zNomeCampoField = ""
        Me.AnnoNuovoEsercizio.zNomeCampoIngresso = "anno"
        Me.AnnoNuovoEsercizio.zObbligatorio = True
        Me.AnnoNuovoEsercizio.zOrderBy = "anno"
        Me.AnnoNuovoEsercizio.zOrdineDescrescente = False
        Me.AnnoNuovoEsercizio.zPriorita = 0
        Me.AnnoNuovoEsercizio.zRecordSource = "select * from anni"
        Me.AnnoNuovoEsercizio.zRsData = ""
        Me.AnnoNuovoEsercizio.zSt = Nothing
        Me.AnnoNuovoEsercizio.zTipo = GetType(Short)
        Me.AnnoNuovoEsercizio.zTitolo = "Inrerrogazione anni"
        Me.AnnoNuovoEsercizio.zTrePt = False
        '
        'NuovoEsercizioDaData
        '
        Me.NuovoEsercizioDaData.BackColor = System.Drawing.Color.Transparent
        Me.NuovoEsercizioDaData.Location = New System.Drawing.Point(3, 3)
        Me.NuovoEsercizioDaData.Name = "NuovoEsercizioDaData"
        Me.NuovoEsercizioDaData.Size = New System.Drawing.Size(103, 28)
        Me.NuovoEsercizioDaData.TabIndex = 542
        Me.NuovoEsercizioDaData.Value = ""
        Me.NuovoEsercizioDaData.zAllineaDx = False
        Me.NuovoEsercizioDaData.zCaption = "NuovoEsercizioDaData"
        Me.NuovoEsercizioDaData.zColoreBlu = False
        Me.NuovoEsercizioDaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.NuovoEsercizioDaData.zLunLabel = 65
        Me.NuovoEsercizioDaData.zMaiuscolo = False
        Me.NuovoEsercizioDaData.zMaxDecimali = -1
        Me.NuovoEsercizioDaData.zMaxLength = 32767
        Me.NuovoEsercizioDaData.zMultiLine = False
        Me.NuovoEsercizioDaData.zNomeCampoField = Nothing
        Me.NuovoEsercizioDaData.zNumDecimali = 0
        Me.NuovoEsercizioDaData.zPriorita = 0
        Me.NuovoEsercizioDaData.zRsData = ""
        Me.NuovoEsercizioDaData.zTipo = GetType(Date)
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.AnnoX)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Enabled = False
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(32, 67)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(626, 33)
        Me.FrameEsercizio.TabIndex = 544
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizio.zTred = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Definitivo)
        Me.Panel1.Controls.Add(Me.LabelEsercizioApertura)
        Me.Panel1.Controls.Add(Me.NuovoEsercizioAaData)
        Me.Panel1.Controls.Add(Me.NuovoEsercizioDaData)
        Me.Panel1.Controls.Add(Me.AnnoNuovoEsercizio)
        Me.Panel1.Location = New System.Drawing.Point(33, 103)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(623, 34)
        Me.Panel1.TabIndex = 545
        Me.Panel1.Visible = False
        '
        'ChiusuraPatrimoniali1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 443)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.FrameApertPatrimoniali)
        Me.Controls.Add(Me.FrameChiusPatrimoniali)
        Me.Controls.Add(Me.McHelp3)
        Me.Controls.Add(Me.PConfermaApertPatrimoniali)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChiusuraPatrimoniali1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chiusura ed apertura provvisoria o definitiva XXXXXXXXXXXXX"
        Me.FrameApertPatrimoniali.ResumeLayout(False)
        Me.FrameChiusPatrimoniali.ResumeLayout(False)
        Me.FrameEsercizio.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents ContropApertPatrimoniali As BrariZa.Rt
    Friend WithEvents Definitivo As BrariZa.iDatiText
    Friend WithEvents PConfermaApertPatrimoniali As BrariZa.Bottone
    Friend WithEvents DtRegApertPatrimoniali As BrariZa.iDatiText
    Friend WithEvents LabelEsercizioApertura As BrariZa.Label
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents FrameChiusPatrimoniali As BrariZa.Frame
    Friend WithEvents CausaleApertura As BrariZa.Rt
    Friend WithEvents DtRegChiusPatrimoniali As BrariZa.iDatiText
    Friend WithEvents CausaleChiusPatrimoniali As BrariZa.Rt
    Friend WithEvents ContropChiusPatrimoniali As BrariZa.Rt
    Friend WithEvents FrameApertPatrimoniali As BrariZa.Frame
    Friend WithEvents NuovoEsercizioAaData As BrariZa.iDatiText
    Friend WithEvents AnnoNuovoEsercizio As BrariZa.Rt
    Friend WithEvents NuovoEsercizioDaData As BrariZa.iDatiText
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents Panel1 As Panel
End Class
