<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StElencoFatturexMese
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
    'Non modificarla all'interno dell'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StElencoFatturexMese))
        Me.CFP = New BrariZa.RtCombo()
        Me.DaConto = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloContoRiep = New BrariZa.Rt()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.RIvaX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.pElencoFattureSuGriglia2 = New BrariZa.Bottone(Me.components)
        Me.AncheAnnoPrec2 = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(30, 117)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(264, 21)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Conti, Clienti, Fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 150
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(30, 144)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 56
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 150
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
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(30, 173)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 70
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 150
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(455, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "StElenchiFatture-McHelp1.aspx"
        '
        'SoloContoRiep
        '
        Me.SoloContoRiep.BackColor = System.Drawing.Color.Transparent
        Me.SoloContoRiep.Location = New System.Drawing.Point(30, 229)
        Me.SoloContoRiep.Name = "SoloContoRiep"
        Me.SoloContoRiep.Size = New System.Drawing.Size(461, 44)
        Me.SoloContoRiep.TabIndex = 527
        Me.SoloContoRiep.Value = ""
        Me.SoloContoRiep.zAllineaDx = False
        Me.SoloContoRiep.zCaption = "Solo elementi del conto riepilogativo"
        Me.SoloContoRiep.zColoreBlu = False
        Me.SoloContoRiep.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloContoRiep.zEsceAncheSeNonEsiste = False
        Me.SoloContoRiep.zEventoBinocolo = False
        Me.SoloContoRiep.zINIfile = ""
        Me.SoloContoRiep.zLunCod = 50
        Me.SoloContoRiep.zLunLabel = 150
        Me.SoloContoRiep.zMaiuscolo = True
        Me.SoloContoRiep.zMaxLength = 32767
        Me.SoloContoRiep.zNomeCampoDescr = "Descrizione1"
        Me.SoloContoRiep.zNomeCampoDescr1 = ""
        Me.SoloContoRiep.zNomeCampoField = ""
        Me.SoloContoRiep.zNomeCampoIngresso = "cod"
        Me.SoloContoRiep.zObbligatorio = False
        Me.SoloContoRiep.zOrderBy = "cod"
        Me.SoloContoRiep.zOrdineDescrescente = False
        Me.SoloContoRiep.zPriorita = 1
        Me.SoloContoRiep.zRecordSource = "select * from zconti where CFP='P'"
        Me.SoloContoRiep.zRsData = "TaInte"
        Me.SoloContoRiep.zSt = Nothing
        Me.SoloContoRiep.zTipo = GetType(String)
        Me.SoloContoRiep.zTitolo = "Ricerca piano dei conti"
        Me.SoloContoRiep.zTrePt = False
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(137, 161)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(30, 203)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(518, 23)
        Me.RIvaX.TabIndex = 534
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Solo registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 40
        Me.RIvaX.zLunLabel = 150
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = False
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(30, 88)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(218, 23)
        Me.AnnoX.TabIndex = 533
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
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
        'pElencoFattureSuGriglia2
        '
        Me.pElencoFattureSuGriglia2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pElencoFattureSuGriglia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pElencoFattureSuGriglia2.ForeColor = System.Drawing.Color.Blue
        Me.pElencoFattureSuGriglia2.Image = CType(resources.GetObject("pElencoFattureSuGriglia2.Image"), System.Drawing.Image)
        Me.pElencoFattureSuGriglia2.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pElencoFattureSuGriglia2.Location = New System.Drawing.Point(180, 291)
        Me.pElencoFattureSuGriglia2.Name = "pElencoFattureSuGriglia2"
        Me.pElencoFattureSuGriglia2.Size = New System.Drawing.Size(157, 33)
        Me.pElencoFattureSuGriglia2.TabIndex = 739
        Me.pElencoFattureSuGriglia2.Text = "Conferma"
        Me.pElencoFattureSuGriglia2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pElencoFattureSuGriglia2.UseVisualStyleBackColor = True
        Me.pElencoFattureSuGriglia2.zTipo = BrariZa.Bottone.TipiBottone.Grande
        Me.pElencoFattureSuGriglia2.zTred = False
        '
        'AncheAnnoPrec2
        '
        Me.AncheAnnoPrec2.BackColor = System.Drawing.Color.Transparent
        Me.AncheAnnoPrec2.Location = New System.Drawing.Point(254, 88)
        Me.AncheAnnoPrec2.Name = "AncheAnnoPrec2"
        Me.AncheAnnoPrec2.Size = New System.Drawing.Size(204, 23)
        Me.AncheAnnoPrec2.TabIndex = 745
        Me.AncheAnnoPrec2.Value = ""
        Me.AncheAnnoPrec2.zAllineaDx = False
        Me.AncheAnnoPrec2.zCaption = "anche anno precedente"
        Me.AncheAnnoPrec2.zColoreBlu = False
        Me.AncheAnnoPrec2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AncheAnnoPrec2.zLunLabel = 100
        Me.AncheAnnoPrec2.zMaiuscolo = False
        Me.AncheAnnoPrec2.zMaxDecimali = -1
        Me.AncheAnnoPrec2.zMaxLength = 32767
        Me.AncheAnnoPrec2.zMultiLine = False
        Me.AncheAnnoPrec2.zNomeCampoField = Nothing
        Me.AncheAnnoPrec2.zNumDecimali = 2
        Me.AncheAnnoPrec2.zPriorita = 0
        Me.AncheAnnoPrec2.zRsData = ""
        Me.AncheAnnoPrec2.zTipo = GetType(Boolean)
        '
        'StElencoFatturexMese
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 357)
        Me.Controls.Add(Me.AncheAnnoPrec2)
        Me.Controls.Add(Me.pElencoFattureSuGriglia2)
        Me.Controls.Add(Me.SoloContoRiep)
        Me.Controls.Add(Me.RIvaX)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaConto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StElencoFatturexMese"
        Me.Text = "Fatturato per mese"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents SoloContoRiep As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents pElencoFattureSuGriglia2 As BrariZa.Bottone
    Friend WithEvents AncheAnnoPrec2 As BrariZa.iDatiText
End Class
