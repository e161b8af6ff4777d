<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportPersonalizzati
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportPersonalizzati))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.TipoDocX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.CodImportazione = New BrariZa.Rt()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(17, 217)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(197, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AaData.zLunLabel = 110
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
        Me.DaData.Location = New System.Drawing.Point(17, 193)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(197, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DaData.zLunLabel = 110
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(86, 288)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 28)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(124, 353)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(129, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.Tondo_Chiaro
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(16, 162)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(544, 24)
        Me.TipoDocX.TabIndex = 719
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoDocX.zEsceAncheSeNonEsiste = False
        Me.TipoDocX.zEventoBinocolo = False
        Me.TipoDocX.zINIfile = ""
        Me.TipoDocX.zLunCod = 40
        Me.TipoDocX.zLunLabel = 115
        Me.TipoDocX.zMaiuscolo = True
        Me.TipoDocX.zMaxLength = 32767
        Me.TipoDocX.zNomeCampoDescr = "Descrizione"
        Me.TipoDocX.zNomeCampoDescr1 = ""
        Me.TipoDocX.zNomeCampoField = ""
        Me.TipoDocX.zNomeCampoIngresso = "Cod"
        Me.TipoDocX.zObbligatorio = False
        Me.TipoDocX.zOrderBy = "cod"
        Me.TipoDocX.zOrdineDescrescente = False
        Me.TipoDocX.zPriorita = 0
        Me.TipoDocX.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDocX.zRsData = ""
        Me.TipoDocX.zSt = Nothing
        Me.TipoDocX.zTipo = GetType(String)
        Me.TipoDocX.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.TipoDocX.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(15, 131)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(179, 24)
        Me.AnnoX.TabIndex = 721
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 115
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
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(17, 309)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(455, 23)
        Me.AaConto.TabIndex = 726
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 110
        Me.AaConto.zMaiuscolo = True
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = False
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = False
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = GetType(String)
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zTrePt = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(17, 278)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(455, 23)
        Me.DaConto.TabIndex = 725
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 110
        Me.DaConto.zMaiuscolo = True
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = False
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = False
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = GetType(String)
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(17, 243)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(221, 25)
        Me.CFP.TabIndex = 724
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CFP.zLunLabel = 110
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'CodImportazione
        '
        Me.CodImportazione.BackColor = System.Drawing.Color.Transparent
        Me.CodImportazione.Location = New System.Drawing.Point(15, 76)
        Me.CodImportazione.Name = "CodImportazione"
        Me.CodImportazione.Size = New System.Drawing.Size(654, 23)
        Me.CodImportazione.TabIndex = 0
        Me.CodImportazione.Value = ""
        Me.CodImportazione.zAllineaDx = False
        Me.CodImportazione.zCaption = "Codice funzione personalizata"
        Me.CodImportazione.zColoreBlu = False
        Me.CodImportazione.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CodImportazione.zEsceAncheSeNonEsiste = False
        Me.CodImportazione.zEventoBinocolo = False
        Me.CodImportazione.zINIfile = ""
        Me.CodImportazione.zLunCod = 50
        Me.CodImportazione.zLunLabel = 200
        Me.CodImportazione.zMaiuscolo = True
        Me.CodImportazione.zMaxLength = 32767
        Me.CodImportazione.zNomeCampoDescr = "descrizione"
        Me.CodImportazione.zNomeCampoDescr1 = ""
        Me.CodImportazione.zNomeCampoField = ""
        Me.CodImportazione.zNomeCampoIngresso = "cod"
        Me.CodImportazione.zObbligatorio = False
        Me.CodImportazione.zOrderBy = "utente"
        Me.CodImportazione.zOrdineDescrescente = False
        Me.CodImportazione.zPriorita = 0
        Me.CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='EsportaDDT'"
        Me.CodImportazione.zRsData = ""
        Me.CodImportazione.zSt = Nothing
        Me.CodImportazione.zTipo = GetType(String)
        Me.CodImportazione.zTitolo = "Funzioni Personalizzate 'ImportFatXml'"
        Me.CodImportazione.zTrePt = False
        '
        'ReportPersonalizzati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 469)
        Me.Controls.Add(Me.CodImportazione)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.TipoDocX)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ReportPersonalizzati"
        Me.Text = "ReportPersonalizzati"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As BrariZa.Bottone
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents CodImportazione As BrariZa.Rt
End Class
