<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScaricaFattXml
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScaricaFattXml))
        Me.Visualizza = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Riva = New BrariZa.Rt()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.GrigliaFatture = New BrariZa.GrigliaX()
        Me.PanelGriglia = New System.Windows.Forms.Panel()
        Me.ByteFattXmlNelDB = New BrariZa.iDatiText()
        Me.pScaricaFilesXml = New System.Windows.Forms.Button()
        Me.CkSoloXml = New System.Windows.Forms.CheckBox()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.PanelGriglia.SuspendLayout()
        Me.SuspendLayout()
        '
        'Visualizza
        '
        Me.Visualizza.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Visualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Visualizza.ForeColor = System.Drawing.Color.Blue
        Me.Visualizza.Image = CType(resources.GetObject("Visualizza.Image"), System.Drawing.Image)
        Me.Visualizza.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Visualizza.Location = New System.Drawing.Point(838, 12)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Size = New System.Drawing.Size(128, 33)
        Me.Visualizza.TabIndex = 519
        Me.Visualizza.Text = "visualizza"
        Me.Visualizza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Visualizza.UseVisualStyleBackColor = True
        Me.Visualizza.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.Visualizza.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(2, 2)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(33, 30)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = ""
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Location = New System.Drawing.Point(40, 18)
        Me.Riva.Margin = New System.Windows.Forms.Padding(4)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(363, 23)
        Me.Riva.TabIndex = 38
        Me.Riva.Value = ""
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Registro IVA"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Riva.zEsceAncheSeNonEsiste = False
        Me.Riva.zEventoBinocolo = False
        Me.Riva.zINIfile = ""
        Me.Riva.zLunCod = 40
        Me.Riva.zLunLabel = 90
        Me.Riva.zMaiuscolo = True
        Me.Riva.zMaxLength = 32767
        Me.Riva.zNomeCampoDescr = "Descrizione"
        Me.Riva.zNomeCampoDescr1 = ""
        Me.Riva.zNomeCampoField = ""
        Me.Riva.zNomeCampoIngresso = "Cod"
        Me.Riva.zObbligatorio = False
        Me.Riva.zOrderBy = "cod"
        Me.Riva.zOrdineDescrescente = False
        Me.Riva.zPriorita = 0
        Me.Riva.zRecordSource = "Select * from ZRegistriIva"
        Me.Riva.zRsData = ""
        Me.Riva.zSt = Nothing
        Me.Riva.zTipo = GetType(String)
        Me.Riva.zTitolo = "Ricerca registri iva"
        Me.Riva.zToolTipDescrizione = Nothing
        Me.Riva.zTrePt = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(413, 18)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(201, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "fatture registrate dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DaData.zLunLabel = 140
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
        Me.AaData.Location = New System.Drawing.Point(620, 18)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(83, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AaData.zLunLabel = 20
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
        'GrigliaFatture
        '
        Me.GrigliaFatture.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFatture.Location = New System.Drawing.Point(10, 6)
        Me.GrigliaFatture.Name = "GrigliaFatture"
        Me.GrigliaFatture.Size = New System.Drawing.Size(974, 395)
        Me.GrigliaFatture.TabIndex = 587
        Me.GrigliaFatture.zAbilitaCerca = False
        Me.GrigliaFatture.zAbilitaFiltra = True
        Me.GrigliaFatture.zAdattaColonneAlTitolo = True
        Me.GrigliaFatture.zAlternateColor = False
        Me.GrigliaFatture.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaFatture.zCaption = ""
        Me.GrigliaFatture.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrigliaFatture.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFatture.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaFatture.zNomeCampoIngresso = Nothing
        Me.GrigliaFatture.ZOrderBy = "DT"
        Me.GrigliaFatture.zOrdineDescrescente = False
        Me.GrigliaFatture.ZRecordSource = Nothing
        Me.GrigliaFatture.zSelezBluConAspRiga = True
        Me.GrigliaFatture.zSpessoreBordo = 1
        Me.GrigliaFatture.ZTabTemp = ""
        Me.GrigliaFatture.zTred = False
        Me.GrigliaFatture.zValoreIniziale = Nothing
        '
        'PanelGriglia
        '
        Me.PanelGriglia.Controls.Add(Me.Label1)
        Me.PanelGriglia.Controls.Add(Me.ByteFattXmlNelDB)
        Me.PanelGriglia.Controls.Add(Me.GrigliaFatture)
        Me.PanelGriglia.Controls.Add(Me.pScaricaFilesXml)
        Me.PanelGriglia.Location = New System.Drawing.Point(2, 51)
        Me.PanelGriglia.Name = "PanelGriglia"
        Me.PanelGriglia.Size = New System.Drawing.Size(996, 445)
        Me.PanelGriglia.TabIndex = 590
        '
        'ByteFattXmlNelDB
        '
        Me.ByteFattXmlNelDB.BackColor = System.Drawing.Color.Transparent
        Me.ByteFattXmlNelDB.Enabled = False
        Me.ByteFattXmlNelDB.Location = New System.Drawing.Point(10, 404)
        Me.ByteFattXmlNelDB.Name = "ByteFattXmlNelDB"
        Me.ByteFattXmlNelDB.Size = New System.Drawing.Size(99, 20)
        Me.ByteFattXmlNelDB.TabIndex = 742
        Me.ByteFattXmlNelDB.Value = ""
        Me.ByteFattXmlNelDB.zAllineaDx = False
        Me.ByteFattXmlNelDB.zCaption = "ByteFattXmlNelDB"
        Me.ByteFattXmlNelDB.zColoreBlu = False
        Me.ByteFattXmlNelDB.zDimensione = BrariZa.Varie.Dimensioni.Mediobasso
        Me.ByteFattXmlNelDB.zLunLabel = 100
        Me.ByteFattXmlNelDB.zMaiuscolo = False
        Me.ByteFattXmlNelDB.zMaxDecimali = -1
        Me.ByteFattXmlNelDB.zMaxLength = 32767
        Me.ByteFattXmlNelDB.zMultiLine = False
        Me.ByteFattXmlNelDB.zNomeCampoField = Nothing
        Me.ByteFattXmlNelDB.zNumDecimali = 2
        Me.ByteFattXmlNelDB.zPriorita = 0
        Me.ByteFattXmlNelDB.zRsData = ""
        Me.ByteFattXmlNelDB.zTipo = GetType(Boolean)
        Me.ByteFattXmlNelDB.zToolTipDescrizione = Nothing
        '
        'pScaricaFilesXml
        '
        Me.pScaricaFilesXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pScaricaFilesXml.ForeColor = System.Drawing.Color.Blue
        Me.pScaricaFilesXml.Location = New System.Drawing.Point(631, 410)
        Me.pScaricaFilesXml.Name = "pScaricaFilesXml"
        Me.pScaricaFilesXml.Size = New System.Drawing.Size(337, 30)
        Me.pScaricaFilesXml.TabIndex = 590
        Me.pScaricaFilesXml.Text = "Scarica tutti i files xml elencati nella griglia sopra"
        Me.pScaricaFilesXml.UseVisualStyleBackColor = True
        '
        'CkSoloXml
        '
        Me.CkSoloXml.Location = New System.Drawing.Point(724, 10)
        Me.CkSoloXml.Name = "CkSoloXml"
        Me.CkSoloXml.Size = New System.Drawing.Size(113, 38)
        Me.CkSoloXml.TabIndex = 591
        Me.CkSoloXml.Text = "Solo fatture che includono il file xml "
        Me.CkSoloXml.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(635, 381)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 15)
        Me.Label1.TabIndex = 743
        Me.Label1.Text = "Doppio click nella griglia sopra per scaricare un singolo file"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Capoverso
        '
        'ScaricaFattXml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 497)
        Me.Controls.Add(Me.Visualizza)
        Me.Controls.Add(Me.CkSoloXml)
        Me.Controls.Add(Me.PanelGriglia)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Riva)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ScaricaFattXml"
        Me.Text = "Scarico files xml"
        Me.PanelGriglia.ResumeLayout(False)
        Me.PanelGriglia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents Riva As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Visualizza As BrariZa.Bottone
    Friend WithEvents GrigliaFatture As BrariZa.GrigliaX
    Friend WithEvents PanelGriglia As System.Windows.Forms.Panel
    Friend WithEvents pScaricaFilesXml As System.Windows.Forms.Button
    Friend WithEvents CkSoloXml As System.Windows.Forms.CheckBox
    Friend WithEvents ByteFattXmlNelDB As BrariZa.iDatiText
    Friend WithEvents Label1 As BrariZa.Label

End Class
