<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StRegistroIncPagNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StRegistroIncPagNew))
        Me.EvidenzioContropFatture = New BrariZa.iDatiText()
        Me.ConfermaStampaNuovo = New BrariZa.Bottone(Me.components)
        Me.LabelElencoCausali = New BrariZa.LabelMultiLine()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.NPrimaPag = New BrariZa.iDatiText()
        Me.LabelNoReg = New BrariZa.LabelMultiLine()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.AnnoX = New BrariZa.Rt()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'EvidenzioContropFatture
        '
        Me.EvidenzioContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.EvidenzioContropFatture.Location = New System.Drawing.Point(17, 347)
        Me.EvidenzioContropFatture.Name = "EvidenzioContropFatture"
        Me.EvidenzioContropFatture.Size = New System.Drawing.Size(289, 23)
        Me.EvidenzioContropFatture.TabIndex = 533
        Me.EvidenzioContropFatture.Value = ""
        Me.EvidenzioContropFatture.zAllineaDx = False
        Me.EvidenzioContropFatture.zCaption = "Evidenzio il dettagllio contropartite ed importi delle fatture "
        Me.EvidenzioContropFatture.zColoreBlu = False
        Me.EvidenzioContropFatture.zDimensione = BrariZa.Varie.Dimensioni.Sottile
        Me.EvidenzioContropFatture.zLunLabel = 150
        Me.EvidenzioContropFatture.zMaiuscolo = False
        Me.EvidenzioContropFatture.zMaxDecimali = -1
        Me.EvidenzioContropFatture.zMaxLength = 32767
        Me.EvidenzioContropFatture.zMultiLine = False
        Me.EvidenzioContropFatture.zNomeCampoField = Nothing
        Me.EvidenzioContropFatture.zNumDecimali = 2
        Me.EvidenzioContropFatture.zPriorita = 0
        Me.EvidenzioContropFatture.zRsData = ""
        Me.EvidenzioContropFatture.zTipo = GetType(Boolean)
        '
        'ConfermaStampaNuovo
        '
        Me.ConfermaStampaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampaNuovo.Image = CType(resources.GetObject("ConfermaStampaNuovo.Image"), System.Drawing.Image)
        Me.ConfermaStampaNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampaNuovo.Location = New System.Drawing.Point(164, 387)
        Me.ConfermaStampaNuovo.Name = "ConfermaStampaNuovo"
        Me.ConfermaStampaNuovo.Size = New System.Drawing.Size(100, 33)
        Me.ConfermaStampaNuovo.TabIndex = 532
        Me.ConfermaStampaNuovo.Text = "Stampa"
        Me.ConfermaStampaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampaNuovo.UseVisualStyleBackColor = True
        Me.ConfermaStampaNuovo.zTipo = BrariZa.Bottone.TipiBottone.Primario
        Me.ConfermaStampaNuovo.zTred = False
        '
        'LabelElencoCausali
        '
        Me.LabelElencoCausali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelElencoCausali.Location = New System.Drawing.Point(359, 113)
        Me.LabelElencoCausali.Name = "LabelElencoCausali"
        Me.LabelElencoCausali.Size = New System.Drawing.Size(278, 201)
        Me.LabelElencoCausali.TabIndex = 530
        Me.LabelElencoCausali.zBackColor = System.Drawing.Color.White
        Me.LabelElencoCausali.zDimensione = BrariZa.Varie.Dimensioni.Sottile
        Me.LabelElencoCausali.zText = "Vengono prese in considerazione esclusivamente operazioni con le causali:"
        Me.LabelElencoCausali.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(356, 96)
        Me.Label1.TabIndex = 527
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Sottile
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(14, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(631, 62)
        Me.Label3.TabIndex = 528
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(17, 318)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(190, 23)
        Me.NPrimaPag.TabIndex = 48
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "Numero prima pagina n."
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        '
        'LabelNoReg
        '
        Me.LabelNoReg.AutoScroll = True
        Me.LabelNoReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoReg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelNoReg.Location = New System.Drawing.Point(238, 260)
        Me.LabelNoReg.Name = "LabelNoReg"
        Me.LabelNoReg.Size = New System.Drawing.Size(103, 52)
        Me.LabelNoReg.TabIndex = 74
        Me.LabelNoReg.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelNoReg.zDimensione = BrariZa.Varie.Dimensioni.Sottile
        Me.LabelNoReg.zText = "LabelNoReg"
        Me.LabelNoReg.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(601, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "RegimeDiCassa.aspx"
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(16, 231)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(219, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        Me.AnnoX.zTrePt = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(17, 260)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(218, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(16, 289)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(219, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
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
        '
        'StRegistroIncPagNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 455)
        Me.Controls.Add(Me.EvidenzioContropFatture)
        Me.Controls.Add(Me.ConfermaStampaNuovo)
        Me.Controls.Add(Me.LabelElencoCausali)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NPrimaPag)
        Me.Controls.Add(Me.LabelNoReg)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StRegistroIncPagNew"
        Me.Text = "Registro incassi e pagamenti e dati per bilancio in regime di cassa"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents LabelNoReg As BrariZa.LabelMultiLine
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents LabelElencoCausali As BrariZa.LabelMultiLine
    Friend WithEvents ConfermaStampaNuovo As BrariZa.Bottone
    Friend WithEvents EvidenzioContropFatture As BrariZa.iDatiText
End Class
