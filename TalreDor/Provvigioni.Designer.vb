<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Provvigioni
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
    'Non aggiornare le modifiche nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Provvigioni))
        Me.pTutti = New System.Windows.Forms.Button()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Agente = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.LabelImpostazioniTipoDoc = New BrariZa.LabelMultiLine()
        Me.TipoDocX = New BrariZa.Rt()
        Me.pVisualizzaSuGriglia = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloFatturePagate = New BrariZa.iDatiText()
        Me.SoloProvvDaPagare = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(116, 282)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(129, 26)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 728
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Agente
        '
        Me.Agente.BackColor = System.Drawing.Color.Transparent
        Me.Agente.Location = New System.Drawing.Point(28, 87)
        Me.Agente.Name = "Agente"
        Me.Agente.Size = New System.Drawing.Size(545, 24)
        Me.Agente.TabIndex = 727
        Me.Agente.Value = ""
        Me.Agente.zAllineaDx = False
        Me.Agente.zCaption = "Agente"
        Me.Agente.zColoreBlu = False
        Me.Agente.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Agente.zEsceAncheSeNonEsiste = False
        Me.Agente.zEventoBinocolo = False
        Me.Agente.zINIfile = ""
        Me.Agente.zLunCod = 50
        Me.Agente.zLunLabel = 130
        Me.Agente.zMaiuscolo = True
        Me.Agente.zMaxLength = 32767
        Me.Agente.zNomeCampoDescr = "Nome"
        Me.Agente.zNomeCampoDescr1 = ""
        Me.Agente.zNomeCampoField = ""
        Me.Agente.zNomeCampoIngresso = "Cod"
        Me.Agente.zObbligatorio = False
        Me.Agente.zOrderBy = "cod"
        Me.Agente.zOrdineDescrescente = False
        Me.Agente.zPriorita = 0
        Me.Agente.zRecordSource = "Select * from zwagenti"
        Me.Agente.zRsData = ""
        Me.Agente.zSt = Nothing
        Me.Agente.zTipo = GetType(String)
        Me.Agente.zTitolo = "agenti"
        Me.Agente.zTrePt = True
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(29, 298)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 726
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 130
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
        Me.DaConto.Location = New System.Drawing.Point(29, 269)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 725
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 130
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
        Me.CFP.Location = New System.Drawing.Point(29, 238)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(240, 25)
        Me.CFP.TabIndex = 724
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.CFP.zLunLabel = 130
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(29, 188)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(197, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.DaData.zLunLabel = 130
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
        Me.AaData.Location = New System.Drawing.Point(29, 212)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(197, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.AaData.zLunLabel = 130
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
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(28, 126)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(198, 24)
        Me.AnnoX.TabIndex = 721
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 130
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
        'LabelImpostazioniTipoDoc
        '
        Me.LabelImpostazioniTipoDoc.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelImpostazioniTipoDoc.Location = New System.Drawing.Point(283, 188)
        Me.LabelImpostazioniTipoDoc.Name = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.Size = New System.Drawing.Size(285, 81)
        Me.LabelImpostazioniTipoDoc.TabIndex = 720
        Me.LabelImpostazioniTipoDoc.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelImpostazioniTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelImpostazioniTipoDoc.zText = "LabelImpostazioniTipoDoc"
        Me.LabelImpostazioniTipoDoc.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(29, 157)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(544, 24)
        Me.TipoDocX.TabIndex = 719
        Me.TipoDocX.Value = ""
        Me.TipoDocX.zAllineaDx = False
        Me.TipoDocX.zCaption = "Tipo documento"
        Me.TipoDocX.zColoreBlu = False
        Me.TipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TipoDocX.zEsceAncheSeNonEsiste = False
        Me.TipoDocX.zEventoBinocolo = False
        Me.TipoDocX.zINIfile = ""
        Me.TipoDocX.zLunCod = 40
        Me.TipoDocX.zLunLabel = 130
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
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Image = CType(resources.GetObject("pVisualizzaSuGriglia.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(29, 389)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(129, 33)
        Me.pVisualizzaSuGriglia.TabIndex = 531
        Me.pVisualizzaSuGriglia.Text = "Conferma"
        Me.pVisualizzaSuGriglia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia.zTipo = BrariZa.Bottone.TipiBottone.DefaultBold
        Me.pVisualizzaSuGriglia.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(6, 4)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(540, 30)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'SoloFatturePagate
        '
        Me.SoloFatturePagate.BackColor = System.Drawing.Color.Transparent
        Me.SoloFatturePagate.Location = New System.Drawing.Point(29, 327)
        Me.SoloFatturePagate.Name = "SoloFatturePagate"
        Me.SoloFatturePagate.Size = New System.Drawing.Size(183, 23)
        Me.SoloFatturePagate.TabIndex = 729
        Me.SoloFatturePagate.Value = ""
        Me.SoloFatturePagate.zAllineaDx = False
        Me.SoloFatturePagate.zCaption = "Solo fatture pagate a saldo"
        Me.SoloFatturePagate.zColoreBlu = False
        Me.SoloFatturePagate.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.SoloFatturePagate.zLunLabel = 100
        Me.SoloFatturePagate.zMaiuscolo = False
        Me.SoloFatturePagate.zMaxDecimali = -1
        Me.SoloFatturePagate.zMaxLength = 32767
        Me.SoloFatturePagate.zMultiLine = False
        Me.SoloFatturePagate.zNomeCampoField = Nothing
        Me.SoloFatturePagate.zNumDecimali = 2
        Me.SoloFatturePagate.zPriorita = 0
        Me.SoloFatturePagate.zRsData = ""
        Me.SoloFatturePagate.zTipo = GetType(Boolean)
        '
        'SoloProvvDaPagare
        '
        Me.SoloProvvDaPagare.BackColor = System.Drawing.Color.Transparent
        Me.SoloProvvDaPagare.Location = New System.Drawing.Point(29, 356)
        Me.SoloProvvDaPagare.Name = "SoloProvvDaPagare"
        Me.SoloProvvDaPagare.Size = New System.Drawing.Size(403, 23)
        Me.SoloProvvDaPagare.TabIndex = 730
        Me.SoloProvvDaPagare.Value = ""
        Me.SoloProvvDaPagare.zAllineaDx = False
        Me.SoloProvvDaPagare.zCaption = "Solo fatture delle quali non è stata pagata la provvigione"
        Me.SoloProvvDaPagare.zColoreBlu = False
        Me.SoloProvvDaPagare.zDimensione = BrariZa.Varie.Dimensioni.SottoMezzo
        Me.SoloProvvDaPagare.zLunLabel = 100
        Me.SoloProvvDaPagare.zMaiuscolo = False
        Me.SoloProvvDaPagare.zMaxDecimali = -1
        Me.SoloProvvDaPagare.zMaxLength = 32767
        Me.SoloProvvDaPagare.zMultiLine = False
        Me.SoloProvvDaPagare.zNomeCampoField = Nothing
        Me.SoloProvvDaPagare.zNumDecimali = 2
        Me.SoloProvvDaPagare.zPriorita = 0
        Me.SoloProvvDaPagare.zRsData = ""
        Me.SoloProvvDaPagare.zTipo = GetType(Boolean)
        '
        'Provvigioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 462)
        Me.Controls.Add(Me.SoloProvvDaPagare)
        Me.Controls.Add(Me.SoloFatturePagate)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.Agente)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.LabelImpostazioniTipoDoc)
        Me.Controls.Add(Me.TipoDocX)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Provvigioni"
        Me.Text = "Elenco fatture per agente e calcolo provvigioni"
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
    Friend WithEvents LabelImpostazioniTipoDoc As BrariZa.LabelMultiLine
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Agente As BrariZa.Rt
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents SoloFatturePagate As BrariZa.iDatiText
    Friend WithEvents SoloProvvDaPagare As BrariZa.iDatiText
End Class
