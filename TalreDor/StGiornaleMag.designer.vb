<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StGiornaleMag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StGiornaleMag))
        Me.PAzzera = New System.Windows.Forms.Button()
        Me.Visualizza = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.NPrimaRiga = New BrariZa.iDatiText()
        Me.NPrimaPag = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.ConfermaStampaCompattaNuovo = New BrariZa.Bottone(Me.components)
        Me.DaArticolo = New BrariZa.Rt()
        Me.AaArticolo = New BrariZa.Rt()
        Me.SuspendLayout()
        '
        'PAzzera
        '
        Me.PAzzera.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAzzera.Location = New System.Drawing.Point(373, 32)
        Me.PAzzera.Name = "PAzzera"
        Me.PAzzera.Size = New System.Drawing.Size(188, 23)
        Me.PAzzera.TabIndex = 54
        Me.PAzzera.Text = "Azzera ultima data stampata sul giornale"
        Me.PAzzera.UseVisualStyleBackColor = True
        '
        'Visualizza
        '
        Me.Visualizza.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Visualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Visualizza.ForeColor = System.Drawing.Color.Blue
        Me.Visualizza.Image = CType(resources.GetObject("Visualizza.Image"), System.Drawing.Image)
        Me.Visualizza.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Visualizza.Location = New System.Drawing.Point(342, 172)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Size = New System.Drawing.Size(128, 33)
        Me.Visualizza.TabIndex = 519
        Me.Visualizza.Text = "visualizza"
        Me.Visualizza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Visualizza.UseVisualStyleBackColor = True
        Me.Visualizza.zTipo = CType(12, BrariZa.Bottone.TipiBottone)
        Me.Visualizza.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(33, 30)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.piccola
        Me.McHelp1.zFileDaAprire = ""
        '
        'NPrimaRiga
        '
        Me.NPrimaRiga.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaRiga.Location = New System.Drawing.Point(51, 88)
        Me.NPrimaRiga.Name = "NPrimaRiga"
        Me.NPrimaRiga.Size = New System.Drawing.Size(207, 23)
        Me.NPrimaRiga.TabIndex = 49
        Me.NPrimaRiga.Value = ""
        Me.NPrimaRiga.zAllineaDx = False
        Me.NPrimaRiga.zCaption = "riga"
        Me.NPrimaRiga.zColoreBlu = False
        Me.NPrimaRiga.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.NPrimaRiga.zLunLabel = 150
        Me.NPrimaRiga.zMaiuscolo = False
        Me.NPrimaRiga.zMaxDecimali = -1
        Me.NPrimaRiga.zMaxLength = 32767
        Me.NPrimaRiga.zMultiLine = False
        Me.NPrimaRiga.zNomeCampoField = Nothing
        Me.NPrimaRiga.zNumDecimali = 2
        Me.NPrimaRiga.zPriorita = 0
        Me.NPrimaRiga.zRsData = ""
        Me.NPrimaRiga.zTipo = GetType(Short)
        Me.NPrimaRiga.zToolTipDescrizione = Nothing
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(51, 63)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(207, 23)
        Me.NPrimaPag.TabIndex = 48
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "numero prima pagina n."
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.NPrimaPag.zLunLabel = 150
        Me.NPrimaPag.zMaiuscolo = False
        Me.NPrimaPag.zMaxDecimali = -1
        Me.NPrimaPag.zMaxLength = 32767
        Me.NPrimaPag.zMultiLine = False
        Me.NPrimaPag.zNomeCampoField = Nothing
        Me.NPrimaPag.zNumDecimali = 2
        Me.NPrimaPag.zPriorita = 0
        Me.NPrimaPag.zRsData = ""
        Me.NPrimaPag.zTipo = GetType(Short)
        Me.NPrimaPag.zToolTipDescrizione = Nothing
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(51, 32)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(257, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 45
        Me.AnnoX.zLunLabel = 150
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
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(51, 118)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(207, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.DaData.zLunLabel = 150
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
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(51, 143)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(207, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.AaData.zLunLabel = 150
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
        'ConfermaStampaCompattaNuovo
        '
        Me.ConfermaStampaCompattaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampaCompattaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampaCompattaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampaCompattaNuovo.Image = CType(resources.GetObject("ConfermaStampaCompattaNuovo.Image"), System.Drawing.Image)
        Me.ConfermaStampaCompattaNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampaCompattaNuovo.Location = New System.Drawing.Point(143, 172)
        Me.ConfermaStampaCompattaNuovo.Name = "ConfermaStampaCompattaNuovo"
        Me.ConfermaStampaCompattaNuovo.Size = New System.Drawing.Size(115, 33)
        Me.ConfermaStampaCompattaNuovo.TabIndex = 521
        Me.ConfermaStampaCompattaNuovo.Text = "Conferma"
        Me.ConfermaStampaCompattaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampaCompattaNuovo.UseVisualStyleBackColor = True
        Me.ConfermaStampaCompattaNuovo.zTipo = CType(11, BrariZa.Bottone.TipiBottone)
        Me.ConfermaStampaCompattaNuovo.zTred = False
        '
        'DaArticolo
        '
        Me.DaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.DaArticolo.Location = New System.Drawing.Point(426, 86)
        Me.DaArticolo.Margin = New System.Windows.Forms.Padding(4)
        Me.DaArticolo.Name = "DaArticolo"
        Me.DaArticolo.Size = New System.Drawing.Size(194, 23)
        Me.DaArticolo.TabIndex = 49
        Me.DaArticolo.Value = ""
        Me.DaArticolo.Visible = False
        Me.DaArticolo.zAllineaDx = False
        Me.DaArticolo.zCaption = "Da n.registrazione"
        Me.DaArticolo.zColoreBlu = False
        Me.DaArticolo.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.DaArticolo.zEsceAncheSeNonEsiste = False
        Me.DaArticolo.zEventoBinocolo = False
        Me.DaArticolo.zINIfile = ""
        Me.DaArticolo.zLunCod = 60
        Me.DaArticolo.zLunLabel = 110
        Me.DaArticolo.zMaiuscolo = True
        Me.DaArticolo.zMaxLength = 32767
        Me.DaArticolo.zNomeCampoDescr = "Nome"
        Me.DaArticolo.zNomeCampoDescr1 = ""
        Me.DaArticolo.zNomeCampoField = ""
        Me.DaArticolo.zNomeCampoIngresso = "nreg"
        Me.DaArticolo.zObbligatorio = False
        Me.DaArticolo.zOrderBy = "nreg"
        Me.DaArticolo.zOrdineDescrescente = True
        Me.DaArticolo.zPriorita = 0
        Me.DaArticolo.zRecordSource = ""
        Me.DaArticolo.zRsData = ""
        Me.DaArticolo.zSt = Nothing
        Me.DaArticolo.zTipo = GetType(Short)
        Me.DaArticolo.zTitolo = ""
        Me.DaArticolo.zToolTipDescrizione = Nothing
        Me.DaArticolo.zTrePt = False
        '
        'AaArticolo
        '
        Me.AaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.AaArticolo.Location = New System.Drawing.Point(426, 100)
        Me.AaArticolo.Margin = New System.Windows.Forms.Padding(4)
        Me.AaArticolo.Name = "AaArticolo"
        Me.AaArticolo.Size = New System.Drawing.Size(194, 23)
        Me.AaArticolo.TabIndex = 50
        Me.AaArticolo.Value = ""
        Me.AaArticolo.Visible = False
        Me.AaArticolo.zAllineaDx = False
        Me.AaArticolo.zCaption = "A n,registrazione"
        Me.AaArticolo.zColoreBlu = False
        Me.AaArticolo.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.AaArticolo.zEsceAncheSeNonEsiste = False
        Me.AaArticolo.zEventoBinocolo = False
        Me.AaArticolo.zINIfile = ""
        Me.AaArticolo.zLunCod = 60
        Me.AaArticolo.zLunLabel = 110
        Me.AaArticolo.zMaiuscolo = True
        Me.AaArticolo.zMaxLength = 32767
        Me.AaArticolo.zNomeCampoDescr = "Nome"
        Me.AaArticolo.zNomeCampoDescr1 = ""
        Me.AaArticolo.zNomeCampoField = ""
        Me.AaArticolo.zNomeCampoIngresso = "nreg"
        Me.AaArticolo.zObbligatorio = False
        Me.AaArticolo.zOrderBy = "nreg"
        Me.AaArticolo.zOrdineDescrescente = True
        Me.AaArticolo.zPriorita = 0
        Me.AaArticolo.zRecordSource = ""
        Me.AaArticolo.zRsData = ""
        Me.AaArticolo.zSt = Nothing
        Me.AaArticolo.zTipo = GetType(Short)
        Me.AaArticolo.zTitolo = ""
        Me.AaArticolo.zToolTipDescrizione = Nothing
        Me.AaArticolo.zTrePt = False
        '
        'StGiornaleMag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 244)
        Me.Controls.Add(Me.NPrimaRiga)
        Me.Controls.Add(Me.NPrimaPag)
        Me.Controls.Add(Me.AaArticolo)
        Me.Controls.Add(Me.ConfermaStampaCompattaNuovo)
        Me.Controls.Add(Me.DaArticolo)
        Me.Controls.Add(Me.Visualizza)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.PAzzera)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StGiornaleMag"
        Me.Text = "Stampa Giornale di magazzino"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents PAzzera As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Visualizza As BrariZa.Bottone
    Friend WithEvents NPrimaRiga As BrariZa.iDatiText
    Friend WithEvents ConfermaStampaCompattaNuovo As BrariZa.Bottone
    Friend WithEvents DaArticolo As BrariZa.Rt
    Friend WithEvents AaArticolo As BrariZa.Rt
End Class
