<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StScadxConto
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StScadxConto))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.AnchePagate = New BrariZa.iDatiText()
        Me.OptPerDataNome = New System.Windows.Forms.RadioButton()
        Me.OptPerNomeData = New System.Windows.Forms.RadioButton()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloTipoScad = New BrariZa.Rt()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.SoloContoRiep = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.pStampaScadPerConto = New BrariZa.Bottone(Me.components)
        Me.pVisualizzaScadPerConto = New BrariZa.Bottone(Me.components)
        Me.pStampaScadPerData = New BrariZa.Bottone(Me.components)
        Me.pVisualizzaScadPerData = New BrariZa.Bottone(Me.components)
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame2 = New BrariZa.Frame()
        Me.SaltoPag = New BrariZa.iDatiText()
        Me.OptSoloScadenze = New System.Windows.Forms.RadioButton()
        Me.OptSoloFattNoScad = New System.Windows.Forms.RadioButton()
        Me.OptTutto = New System.Windows.Forms.RadioButton()
        Me.Labelx = New BrariZa.LabelMultiLine()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(28, 173)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(242, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data scadenza"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaData.zLunLabel = 180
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
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(28, 144)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(242, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data scadenza"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaData.zLunLabel = 180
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(28, 55)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(295, 25)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 180
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'AnchePagate
        '
        Me.AnchePagate.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagate.Location = New System.Drawing.Point(28, 291)
        Me.AnchePagate.Name = "AnchePagate"
        Me.AnchePagate.Size = New System.Drawing.Size(215, 23)
        Me.AnchePagate.TabIndex = 58
        Me.AnchePagate.Value = ""
        Me.AnchePagate.zAllineaDx = False
        Me.AnchePagate.zCaption = "Anche scadenze o fatture pagate"
        Me.AnchePagate.zColoreBlu = False
        Me.AnchePagate.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AnchePagate.zLunLabel = 100
        Me.AnchePagate.zMaiuscolo = False
        Me.AnchePagate.zMaxDecimali = -1
        Me.AnchePagate.zMaxLength = 32767
        Me.AnchePagate.zMultiLine = False
        Me.AnchePagate.zNomeCampoField = Nothing
        Me.AnchePagate.zNumDecimali = 2
        Me.AnchePagate.zPriorita = 0
        Me.AnchePagate.zRsData = ""
        Me.AnchePagate.zTipo = GetType(Boolean)
        Me.AnchePagate.zToolTipDescrizione = Nothing
        '
        'OptPerDataNome
        '
        Me.OptPerDataNome.AutoSize = True
        Me.OptPerDataNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerDataNome.Location = New System.Drawing.Point(66, 40)
        Me.OptPerDataNome.Name = "OptPerDataNome"
        Me.OptPerDataNome.Size = New System.Drawing.Size(133, 17)
        Me.OptPerDataNome.TabIndex = 60
        Me.OptPerDataNome.Text = "data scadenza + nome"
        Me.OptPerDataNome.UseVisualStyleBackColor = True
        '
        'OptPerNomeData
        '
        Me.OptPerNomeData.AutoSize = True
        Me.OptPerNomeData.Checked = True
        Me.OptPerNomeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerNomeData.Location = New System.Drawing.Point(66, 24)
        Me.OptPerNomeData.Name = "OptPerNomeData"
        Me.OptPerNomeData.Size = New System.Drawing.Size(133, 17)
        Me.OptPerNomeData.TabIndex = 62
        Me.OptPerNomeData.TabStop = True
        Me.OptPerNomeData.Text = "nome + data scadenza"
        Me.OptPerNomeData.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(24, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(357, 40)
        Me.McHelp1.TabIndex = 64
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = ""
        '
        'SoloTipoScad
        '
        Me.SoloTipoScad.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoScad.Location = New System.Drawing.Point(28, 203)
        Me.SoloTipoScad.Name = "SoloTipoScad"
        Me.SoloTipoScad.Size = New System.Drawing.Size(372, 23)
        Me.SoloTipoScad.TabIndex = 702
        Me.SoloTipoScad.Value = ""
        Me.SoloTipoScad.zAllineaDx = False
        Me.SoloTipoScad.zCaption = "Solo tipo scadenze"
        Me.SoloTipoScad.zColoreBlu = False
        Me.SoloTipoScad.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloTipoScad.zEsceAncheSeNonEsiste = False
        Me.SoloTipoScad.zEventoBinocolo = False
        Me.SoloTipoScad.zINIfile = ""
        Me.SoloTipoScad.zLunCod = 30
        Me.SoloTipoScad.zLunLabel = 180
        Me.SoloTipoScad.zMaiuscolo = True
        Me.SoloTipoScad.zMaxLength = 32767
        Me.SoloTipoScad.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoScad.zNomeCampoDescr1 = ""
        Me.SoloTipoScad.zNomeCampoField = ""
        Me.SoloTipoScad.zNomeCampoIngresso = "Cod"
        Me.SoloTipoScad.zObbligatorio = False
        Me.SoloTipoScad.zOrderBy = "cod"
        Me.SoloTipoScad.zOrdineDescrescente = False
        Me.SoloTipoScad.zPriorita = 0
        Me.SoloTipoScad.zRecordSource = "Select * from TipiPagamento"
        Me.SoloTipoScad.zRsData = ""
        Me.SoloTipoScad.zSt = Nothing
        Me.SoloTipoScad.zTipo = GetType(String)
        Me.SoloTipoScad.zTitolo = "Ricerca tipi scadenze"
        Me.SoloTipoScad.zToolTipDescrizione = Nothing
        Me.SoloTipoScad.zTrePt = False
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(161, 100)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 709
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'SoloContoRiep
        '
        Me.SoloContoRiep.BackColor = System.Drawing.Color.Transparent
        Me.SoloContoRiep.Location = New System.Drawing.Point(3, 18)
        Me.SoloContoRiep.Name = "SoloContoRiep"
        Me.SoloContoRiep.Size = New System.Drawing.Size(267, 28)
        Me.SoloContoRiep.TabIndex = 708
        Me.SoloContoRiep.Value = ""
        Me.SoloContoRiep.zAllineaDx = False
        Me.SoloContoRiep.zCaption = "SoloContoRiep"
        Me.SoloContoRiep.zColoreBlu = False
        Me.SoloContoRiep.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloContoRiep.zEsceAncheSeNonEsiste = False
        Me.SoloContoRiep.zEventoBinocolo = False
        Me.SoloContoRiep.zINIfile = ""
        Me.SoloContoRiep.zLunCod = 70
        Me.SoloContoRiep.zLunLabel = 100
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
        Me.SoloContoRiep.zToolTipDescrizione = Nothing
        Me.SoloContoRiep.zTrePt = False
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(28, 115)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 707
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 180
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
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(28, 86)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 706
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 180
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
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = False
        '
        'pStampaScadPerConto
        '
        Me.pStampaScadPerConto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampaScadPerConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampaScadPerConto.ForeColor = System.Drawing.Color.Blue
        Me.pStampaScadPerConto.Image = CType(resources.GetObject("pStampaScadPerConto.Image"), System.Drawing.Image)
        Me.pStampaScadPerConto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampaScadPerConto.Location = New System.Drawing.Point(187, 72)
        Me.pStampaScadPerConto.Name = "pStampaScadPerConto"
        Me.pStampaScadPerConto.Size = New System.Drawing.Size(96, 33)
        Me.pStampaScadPerConto.TabIndex = 711
        Me.pStampaScadPerConto.Text = "Stampa"
        Me.pStampaScadPerConto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampaScadPerConto.UseVisualStyleBackColor = True
        Me.pStampaScadPerConto.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampaScadPerConto.zTred = False
        '
        'pVisualizzaScadPerConto
        '
        Me.pVisualizzaScadPerConto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaScadPerConto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaScadPerConto.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaScadPerConto.Image = CType(resources.GetObject("pVisualizzaScadPerConto.Image"), System.Drawing.Image)
        Me.pVisualizzaScadPerConto.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaScadPerConto.Location = New System.Drawing.Point(15, 71)
        Me.pVisualizzaScadPerConto.Name = "pVisualizzaScadPerConto"
        Me.pVisualizzaScadPerConto.Size = New System.Drawing.Size(126, 35)
        Me.pVisualizzaScadPerConto.TabIndex = 710
        Me.pVisualizzaScadPerConto.Text = "Visualizza"
        Me.pVisualizzaScadPerConto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaScadPerConto.UseVisualStyleBackColor = True
        Me.pVisualizzaScadPerConto.zTipo = BrariZa.Bottone.TipiBottone.Griglia
        Me.pVisualizzaScadPerConto.zTred = False
        '
        'pStampaScadPerData
        '
        Me.pStampaScadPerData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampaScadPerData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampaScadPerData.ForeColor = System.Drawing.Color.Blue
        Me.pStampaScadPerData.Image = CType(resources.GetObject("pStampaScadPerData.Image"), System.Drawing.Image)
        Me.pStampaScadPerData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampaScadPerData.Location = New System.Drawing.Point(161, 68)
        Me.pStampaScadPerData.Name = "pStampaScadPerData"
        Me.pStampaScadPerData.Size = New System.Drawing.Size(96, 34)
        Me.pStampaScadPerData.TabIndex = 713
        Me.pStampaScadPerData.Text = "Stampa"
        Me.pStampaScadPerData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampaScadPerData.UseVisualStyleBackColor = True
        Me.pStampaScadPerData.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampaScadPerData.zTred = False
        '
        'pVisualizzaScadPerData
        '
        Me.pVisualizzaScadPerData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaScadPerData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaScadPerData.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaScadPerData.Image = CType(resources.GetObject("pVisualizzaScadPerData.Image"), System.Drawing.Image)
        Me.pVisualizzaScadPerData.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaScadPerData.Location = New System.Drawing.Point(14, 67)
        Me.pVisualizzaScadPerData.Name = "pVisualizzaScadPerData"
        Me.pVisualizzaScadPerData.Size = New System.Drawing.Size(130, 35)
        Me.pVisualizzaScadPerData.TabIndex = 712
        Me.pVisualizzaScadPerData.Text = "Visualizza"
        Me.pVisualizzaScadPerData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaScadPerData.UseVisualStyleBackColor = True
        Me.pVisualizzaScadPerData.zTipo = BrariZa.Bottone.TipiBottone.Griglia
        Me.pVisualizzaScadPerData.zTred = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.pVisualizzaScadPerData)
        Me.Frame1.Controls.Add(Me.pStampaScadPerData)
        Me.Frame1.Controls.Add(Me.OptPerDataNome)
        Me.Frame1.Controls.Add(Me.OptPerNomeData)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(28, 326)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(286, 138)
        Me.Frame1.TabIndex = 714
        Me.Frame1.zCaption = "Scadenze ordinate per:"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Black
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.pVisualizzaScadPerConto)
        Me.Frame2.Controls.Add(Me.SaltoPag)
        Me.Frame2.Controls.Add(Me.pStampaScadPerConto)
        Me.Frame2.Controls.Add(Me.SoloContoRiep)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(331, 326)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(298, 138)
        Me.Frame2.TabIndex = 715
        Me.Frame2.zCaption = "Scheda scadenze per cliente/fornitore"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'SaltoPag
        '
        Me.SaltoPag.BackColor = System.Drawing.Color.Transparent
        Me.SaltoPag.Location = New System.Drawing.Point(171, 52)
        Me.SaltoPag.Name = "SaltoPag"
        Me.SaltoPag.Size = New System.Drawing.Size(121, 20)
        Me.SaltoPag.TabIndex = 712
        Me.SaltoPag.Value = ""
        Me.SaltoPag.zAllineaDx = False
        Me.SaltoPag.zCaption = "un conto per pagina"
        Me.SaltoPag.zColoreBlu = False
        Me.SaltoPag.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SaltoPag.zLunLabel = 100
        Me.SaltoPag.zMaiuscolo = False
        Me.SaltoPag.zMaxDecimali = -1
        Me.SaltoPag.zMaxLength = 32767
        Me.SaltoPag.zMultiLine = False
        Me.SaltoPag.zNomeCampoField = Nothing
        Me.SaltoPag.zNumDecimali = 2
        Me.SaltoPag.zPriorita = 0
        Me.SaltoPag.zRsData = ""
        Me.SaltoPag.zTipo = GetType(Boolean)
        Me.SaltoPag.zToolTipDescrizione = Nothing
        '
        'OptSoloScadenze
        '
        Me.OptSoloScadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloScadenze.Location = New System.Drawing.Point(28, 249)
        Me.OptSoloScadenze.Name = "OptSoloScadenze"
        Me.OptSoloScadenze.Size = New System.Drawing.Size(207, 19)
        Me.OptSoloScadenze.TabIndex = 718
        Me.OptSoloScadenze.Text = "Solo Scadenze"
        Me.OptSoloScadenze.UseVisualStyleBackColor = True
        '
        'OptSoloFattNoScad
        '
        Me.OptSoloFattNoScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloFattNoScad.Location = New System.Drawing.Point(28, 266)
        Me.OptSoloFattNoScad.Name = "OptSoloFattNoScad"
        Me.OptSoloFattNoScad.Size = New System.Drawing.Size(207, 19)
        Me.OptSoloFattNoScad.TabIndex = 719
        Me.OptSoloFattNoScad.Text = "Solo fatture non scadenziate"
        Me.OptSoloFattNoScad.UseVisualStyleBackColor = True
        '
        'OptTutto
        '
        Me.OptTutto.Checked = True
        Me.OptTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutto.Location = New System.Drawing.Point(28, 232)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(313, 19)
        Me.OptTutto.TabIndex = 720
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "Tutto (sia scadenze che fatture non scadenziate)"
        Me.OptTutto.UseVisualStyleBackColor = True
        '
        'Labelx
        '
        Me.Labelx.ForeColor = System.Drawing.Color.DarkOrange
        Me.Labelx.Location = New System.Drawing.Point(276, 145)
        Me.Labelx.Name = "Labelx"
        Me.Labelx.Size = New System.Drawing.Size(313, 52)
        Me.Labelx.TabIndex = 721
        Me.Labelx.zBackColor = System.Drawing.SystemColors.Control
        Me.Labelx.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Labelx.zText = "Le date dal… al…  che vengono proposte sono riferite alla più vecchia e più rec" & _
    "ente presente in scadenzario prendendo in considerazione sia scadenze attive ch" & _
    "e passive" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Labelx.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'StScadxConto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 477)
        Me.Controls.Add(Me.Labelx)
        Me.Controls.Add(Me.OptTutto)
        Me.Controls.Add(Me.OptSoloFattNoScad)
        Me.Controls.Add(Me.OptSoloScadenze)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.SoloTipoScad)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AnchePagate)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StScadxConto"
        Me.Text = "Situazione scadenze e fatture da pagare"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents AnchePagate As BrariZa.iDatiText
    Friend WithEvents OptPerDataNome As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerNomeData As System.Windows.Forms.RadioButton
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents SoloTipoScad As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents SoloContoRiep As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents pStampaScadPerConto As BrariZa.Bottone
    Friend WithEvents pVisualizzaScadPerConto As BrariZa.Bottone
    Friend WithEvents pStampaScadPerData As BrariZa.Bottone
    Friend WithEvents pVisualizzaScadPerData As BrariZa.Bottone
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents SaltoPag As BrariZa.iDatiText
    Friend WithEvents OptSoloScadenze As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloFattNoScad As System.Windows.Forms.RadioButton
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents Labelx As BrariZa.LabelMultiLine
End Class
