<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WinRiba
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WinRiba))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Sfoglia = New System.Windows.Forms.Button()
        Me.Cartella = New System.Windows.Forms.TextBox()
        Me.OptRiba = New System.Windows.Forms.RadioButton()
        Me.OptBonif = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Banca = New BrariZa.Rt()
        Me.pRefresh = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheScad = New BrariZa.GrigliaX()
        Me.TotImporto = New BrariZa.McTotali()
        Me.Frame2 = New BrariZa.Frame()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.ContoBanca = New BrariZa.Rt()
        Me.Causale = New BrariZa.Rt()
        Me.Dt = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(19, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(697, 20)
        Me.Label4.TabIndex = 115
        Me.Label4.Text = "doppio click nella griglia sottostante per selezionare le scadenze"
        '
        'Sfoglia
        '
        Me.Sfoglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sfoglia.Location = New System.Drawing.Point(353, 553)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(60, 24)
        Me.Sfoglia.TabIndex = 520
        Me.Sfoglia.Text = "Sfoglia"
        Me.Sfoglia.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Sfoglia.UseVisualStyleBackColor = True
        '
        'Cartella
        '
        Me.Cartella.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cartella.Location = New System.Drawing.Point(36, 555)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.Size = New System.Drawing.Size(311, 22)
        Me.Cartella.TabIndex = 519
        Me.Cartella.Text = "C:\TI2"
        '
        'OptRiba
        '
        Me.OptRiba.AutoSize = True
        Me.OptRiba.Checked = True
        Me.OptRiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptRiba.Location = New System.Drawing.Point(232, 58)
        Me.OptRiba.Name = "OptRiba"
        Me.OptRiba.Size = New System.Drawing.Size(55, 20)
        Me.OptRiba.TabIndex = 534
        Me.OptRiba.TabStop = True
        Me.OptRiba.Text = "Riba"
        Me.OptRiba.UseVisualStyleBackColor = True
        '
        'OptBonif
        '
        Me.OptBonif.AutoSize = True
        Me.OptBonif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBonif.Location = New System.Drawing.Point(288, 58)
        Me.OptBonif.Name = "OptBonif"
        Me.OptBonif.Size = New System.Drawing.Size(69, 20)
        Me.OptBonif.TabIndex = 535
        Me.OptBonif.Text = "Bonifici"
        Me.OptBonif.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(214, 16)
        Me.Label3.TabIndex = 536
        Me.Label3.Text = "Selezionare il tipo di disposizione"
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(551, 5)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(424, 57)
        Me.InfoLicN1.TabIndex = 533
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(350, 55)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(417, 31)
        Me.LabelMultiLine1.TabIndex = 537
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine1.zText = "- Riba: vengono prese in considerazione le scadsenze attive di tipo 03" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Bonifici: vengono prese in considerazione le scadsenze " & _
    "passive di tipo 04"
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(33, 535)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.TabIndex = 521
        Me.Label2.Text = "Cartella di salvataggio file"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Media
        '
        'Banca
        '
        Me.Banca.BackColor = System.Drawing.Color.Transparent
        Me.Banca.Location = New System.Drawing.Point(22, 89)
        Me.Banca.Name = "Banca"
        Me.Banca.Size = New System.Drawing.Size(476, 23)
        Me.Banca.TabIndex = 518
        Me.Banca.Value = ""
        Me.Banca.zAllineaDx = False
        Me.Banca.zCaption = "Banca"
        Me.Banca.zColoreBlu = False
        Me.Banca.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Banca.zEsceAncheSeNonEsiste = False
        Me.Banca.zEventoBinocolo = False
        Me.Banca.zINIfile = ""
        Me.Banca.zLunCod = 60
        Me.Banca.zLunLabel = 65
        Me.Banca.zMaiuscolo = True
        Me.Banca.zMaxLength = 32767
        Me.Banca.zNomeCampoDescr = "Descrizione"
        Me.Banca.zNomeCampoDescr1 = ""
        Me.Banca.zNomeCampoField = ""
        Me.Banca.zNomeCampoIngresso = "Cod"
        Me.Banca.zObbligatorio = False
        Me.Banca.zOrderBy = "Cod"
        Me.Banca.zOrdineDescrescente = False
        Me.Banca.zPriorita = 0
        Me.Banca.zRecordSource = "select * from zbanche"
        Me.Banca.zRsData = ""
        Me.Banca.zSt = Nothing
        Me.Banca.zTipo = GetType(String)
        Me.Banca.zTitolo = ""
        Me.Banca.zTrePt = False
        '
        'pRefresh
        '
        Me.pRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pRefresh.ForeColor = System.Drawing.Color.Black
        Me.pRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pRefresh.Location = New System.Drawing.Point(910, 108)
        Me.pRefresh.Name = "pRefresh"
        Me.pRefresh.Size = New System.Drawing.Size(56, 22)
        Me.pRefresh.TabIndex = 64
        Me.pRefresh.Text = "Refresh"
        Me.pRefresh.UseVisualStyleBackColor = True
        Me.pRefresh.zTipo = BrariZa.Bottone.TipiBottone.Aggiorna
        Me.pRefresh.zTred = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(835, 535)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(119, 33)
        Me.PConferma.TabIndex = 118
        Me.PConferma.Text = "Conferma"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PConferma.zTred = False
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(22, 143)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(944, 273)
        Me.GrigliaRigheScad.TabIndex = 203
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = "elenco riba non ancora trasmesse"
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'TotImporto
        '
        Me.TotImporto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImporto.Location = New System.Drawing.Point(680, 418)
        Me.TotImporto.Name = "TotImporto"
        Me.TotImporto.Size = New System.Drawing.Size(286, 20)
        Me.TotImporto.TabIndex = 116
        Me.TotImporto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImporto.zCaption = "Importo scadenze selezionate"
        Me.TotImporto.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotImporto.ZLarghezza = CType(0, Short)
        Me.TotImporto.zMaschera = "#,###,##0.00"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.ContoBanca)
        Me.Frame2.Controls.Add(Me.Causale)
        Me.Frame2.Controls.Add(Me.Dt)
        Me.Frame2.Controls.Add(Me.Descrizione)
        Me.Frame2.Controls.Add(Me.AnnoX)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(22, 437)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(944, 86)
        Me.Frame2.TabIndex = 514
        Me.Frame2.zCaption = "dati per registrazione contabile"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(701, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "descrizione aggiuntiva"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'ContoBanca
        '
        Me.ContoBanca.BackColor = System.Drawing.Color.Transparent
        Me.ContoBanca.Location = New System.Drawing.Point(165, 50)
        Me.ContoBanca.Name = "ContoBanca"
        Me.ContoBanca.Size = New System.Drawing.Size(455, 29)
        Me.ContoBanca.TabIndex = 110
        Me.ContoBanca.Value = ""
        Me.ContoBanca.zAllineaDx = False
        Me.ContoBanca.zCaption = "Contropartita banca"
        Me.ContoBanca.zColoreBlu = False
        Me.ContoBanca.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoBanca.zEsceAncheSeNonEsiste = False
        Me.ContoBanca.zEventoBinocolo = True
        Me.ContoBanca.zINIfile = ""
        Me.ContoBanca.zLunCod = 60
        Me.ContoBanca.zLunLabel = 65
        Me.ContoBanca.zMaiuscolo = True
        Me.ContoBanca.zMaxLength = 32767
        Me.ContoBanca.zNomeCampoDescr = "Descrizione1"
        Me.ContoBanca.zNomeCampoDescr1 = ""
        Me.ContoBanca.zNomeCampoField = ""
        Me.ContoBanca.zNomeCampoIngresso = "cod"
        Me.ContoBanca.zObbligatorio = False
        Me.ContoBanca.zOrderBy = "cod"
        Me.ContoBanca.zOrdineDescrescente = False
        Me.ContoBanca.zPriorita = 0
        Me.ContoBanca.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoBanca.zRsData = "TaInte"
        Me.ContoBanca.zSt = Nothing
        Me.ContoBanca.zTipo = GetType(String)
        Me.ContoBanca.zTitolo = ""
        Me.ContoBanca.zTrePt = True
        '
        'Causale
        '
        Me.Causale.BackColor = System.Drawing.Color.Transparent
        Me.Causale.Location = New System.Drawing.Point(165, 17)
        Me.Causale.Name = "Causale"
        Me.Causale.Size = New System.Drawing.Size(455, 39)
        Me.Causale.TabIndex = 111
        Me.Causale.Value = ""
        Me.Causale.zAllineaDx = False
        Me.Causale.zCaption = "Causale contabile"
        Me.Causale.zColoreBlu = False
        Me.Causale.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Causale.zEsceAncheSeNonEsiste = False
        Me.Causale.zEventoBinocolo = False
        Me.Causale.zINIfile = ""
        Me.Causale.zLunCod = 60
        Me.Causale.zLunLabel = 65
        Me.Causale.zMaiuscolo = True
        Me.Causale.zMaxLength = 32767
        Me.Causale.zNomeCampoDescr = "Descrizione"
        Me.Causale.zNomeCampoDescr1 = ""
        Me.Causale.zNomeCampoField = ""
        Me.Causale.zNomeCampoIngresso = "Cod"
        Me.Causale.zObbligatorio = False
        Me.Causale.zOrderBy = "Cod"
        Me.Causale.zOrdineDescrescente = False
        Me.Causale.zPriorita = 0
        Me.Causale.zRecordSource = "select * from causaliArt"
        Me.Causale.zRsData = "TaInte"
        Me.Causale.zSt = Nothing
        Me.Causale.zTipo = GetType(String)
        Me.Causale.zTitolo = ""
        Me.Causale.zTrePt = True
        '
        'Dt
        '
        Me.Dt.BackColor = System.Drawing.Color.Transparent
        Me.Dt.Location = New System.Drawing.Point(3, 49)
        Me.Dt.Name = "Dt"
        Me.Dt.Size = New System.Drawing.Size(156, 24)
        Me.Dt.TabIndex = 119
        Me.Dt.Value = ""
        Me.Dt.zAllineaDx = False
        Me.Dt.zCaption = "Data Registrazione"
        Me.Dt.zColoreBlu = False
        Me.Dt.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Dt.zLunLabel = 95
        Me.Dt.zMaiuscolo = False
        Me.Dt.zMaxDecimali = -1
        Me.Dt.zMaxLength = 32767
        Me.Dt.zMultiLine = False
        Me.Dt.zNomeCampoField = "Dt"
        Me.Dt.zNumDecimali = 0
        Me.Dt.zPriorita = 0
        Me.Dt.zRsData = ""
        Me.Dt.zTipo = GetType(Date)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(699, 37)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(233, 42)
        Me.Descrizione.TabIndex = 117
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione aggiuntiva"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Descrizione.zLunLabel = 0
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = ""
        Me.Descrizione.zTipo = GetType(String)
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(3, 21)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(136, 24)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 95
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(15, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(201, 30)
        Me.McHelp1.TabIndex = 513
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "WinRiba.aspx"
        '
        'WinRiba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(983, 589)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.LabelMultiLine1)
        Me.Controls.Add(Me.OptRiba)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.OptBonif)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.Cartella)
        Me.Controls.Add(Me.Banca)
        Me.Controls.Add(Me.pRefresh)
        Me.Controls.Add(Me.PConferma)
        Me.Controls.Add(Me.GrigliaRigheScad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TotImporto)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "WinRiba"
        Me.Text = "WinRiba - Creazione files disposizioni di incasso RiBa e Bonifici"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents pRefresh As BrariZa.Bottone
    Friend WithEvents ContoBanca As BrariZa.Rt
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TotImporto As BrariZa.McTotali
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents Dt As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheScad As BrariZa.GrigliaX
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Banca As BrariZa.Rt
    Friend WithEvents Sfoglia As System.Windows.Forms.Button
    Friend WithEvents Cartella As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents OptRiba As System.Windows.Forms.RadioButton
    Friend WithEvents OptBonif As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Causale As BrariZa.Rt

End Class
