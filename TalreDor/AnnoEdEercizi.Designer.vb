<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnoEdEercizi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnnoEdEercizi))
        Me.McTab1 = New BrariZa.McTab()
        Me.McTabPage2 = New BrariZa.McTabPage(Me.components)
        Me.FrameDiversoAnnoSolare = New BrariZa.Frame()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.pChiudi = New System.Windows.Forms.Button()
        Me.Elimina = New BrariZa.Bottone(Me.components)
        Me.EsercizioPredef = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.IdX = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.ConfermaEsercizio = New BrariZa.Bottone(Me.components)
        Me.GrigliaEsercizi = New BrariZa.GrigliaX()
        Me.Nuovo = New BrariZa.Bottone(Me.components)
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.AnnoX = New BrariZa.Rt()
        Me.FrameNuovoAnnoSolare = New BrariZa.Frame()
        Me.RegimeDiCassa = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.UgualeAnnoSolare = New BrariZa.iDatiText()
        Me.OptTrimestrale2 = New System.Windows.Forms.RadioButton()
        Me.OptMensile2 = New System.Windows.Forms.RadioButton()
        Me.NuovoAnno = New BrariZa.iDatiText()
        Me.ConfermaNuovoAnno = New BrariZa.Bottone(Me.components)
        Me.McTabPage6 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage5 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage4 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage3 = New BrariZa.McTabPage(Me.components)
        Me.McTab1.SuspendLayout
        Me.McTabPage2.SuspendLayout
        Me.FrameDiversoAnnoSolare.SuspendLayout
        Me.FrameEsercizio.SuspendLayout
        Me.McTabPage1.SuspendLayout
        Me.FrameNuovoAnnoSolare.SuspendLayout
        Me.SuspendLayout
        '
        'McTab1
        '
        Me.McTab1.Controls.Add(Me.McTabPage2)
        Me.McTab1.Controls.Add(Me.McTabPage1)
        Me.McTab1.Controls.Add(Me.McTabPage6)
        Me.McTab1.Controls.Add(Me.McTabPage5)
        Me.McTab1.Controls.Add(Me.McTabPage4)
        Me.McTab1.Controls.Add(Me.McTabPage3)
        Me.McTab1.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab1.Location = New System.Drawing.Point(12, 12)
        Me.McTab1.Name = "McTab1"
        Me.McTab1.Size = New System.Drawing.Size(651, 409)
        Me.McTab1.TabIndex = 42
        Me.McTab1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.McTab1.zColoreLabel = System.Drawing.Color.Blue
        Me.McTab1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.McTab1.zMaxHeightTab = 80
        Me.McTab1.zMaxWidthTab = 160
        Me.McTab1.zPages.AddRange(New BrariZa.McTabPage() {Me.McTabPage1, Me.McTabPage2, Me.McTabPage3, Me.McTabPage4, Me.McTabPage5, Me.McTabPage6})
        Me.McTab1.zTred = false
        '
        'McTabPage2
        '
        Me.McTabPage2.Controls.Add(Me.FrameDiversoAnnoSolare)
        Me.McTabPage2.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage2.Name = "McTabPage2"
        Me.McTabPage2.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage2.TabIndex = 1
        Me.McTabPage2.zEnabled = true
        Me.McTabPage2.zText = "Esercizi contabili diversi da anno solare"
        Me.McTabPage2.zVisible = true
        '
        'FrameDiversoAnnoSolare
        '
        Me.FrameDiversoAnnoSolare.Controls.Add(Me.McHelp2)
        Me.FrameDiversoAnnoSolare.Controls.Add(Me.FrameEsercizio)
        Me.FrameDiversoAnnoSolare.Controls.Add(Me.GrigliaEsercizi)
        Me.FrameDiversoAnnoSolare.Controls.Add(Me.Nuovo)
        Me.FrameDiversoAnnoSolare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDiversoAnnoSolare.Location = New System.Drawing.Point(18, 27)
        Me.FrameDiversoAnnoSolare.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDiversoAnnoSolare.Name = "FrameDiversoAnnoSolare"
        Me.FrameDiversoAnnoSolare.Size = New System.Drawing.Size(601, 292)
        Me.FrameDiversoAnnoSolare.TabIndex = 48
        Me.FrameDiversoAnnoSolare.zCaption = "Impostazione esercizi contabili diversi da anno solare"
        Me.FrameDiversoAnnoSolare.zColore = System.Drawing.Color.Transparent
        Me.FrameDiversoAnnoSolare.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameDiversoAnnoSolare.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.FrameDiversoAnnoSolare.zSpessoreBordo = 2
        Me.FrameDiversoAnnoSolare.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameDiversoAnnoSolare.zTred = false
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(25, 29)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(467, 40)
        Me.McHelp2.TabIndex = 65
        Me.McHelp2.TabStop = false
        Me.McHelp2.zCaption = "Clicca quì per istruzioni sugli esercizi diversi dall'anno solare"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.MediaMedia
        Me.McHelp2.zFileDaAprire = "AnnoEdEercizi-McHelp.html#EsercizContabilDiversiAnnoSolare"
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.pChiudi)
        Me.FrameEsercizio.Controls.Add(Me.Elimina)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioPredef)
        Me.FrameEsercizio.Controls.Add(Me.AaData)
        Me.FrameEsercizio.Controls.Add(Me.DaData)
        Me.FrameEsercizio.Controls.Add(Me.IdX)
        Me.FrameEsercizio.Controls.Add(Me.Cod)
        Me.FrameEsercizio.Controls.Add(Me.ConfermaEsercizio)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(286, 117)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(295, 135)
        Me.FrameEsercizio.TabIndex = 62
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Black
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameEsercizio.zTred = false
        '
        'pChiudi
        '
        Me.pChiudi.Location = New System.Drawing.Point(274, 4)
        Me.pChiudi.Name = "pChiudi"
        Me.pChiudi.Size = New System.Drawing.Size(18, 23)
        Me.pChiudi.TabIndex = 54
        Me.pChiudi.Text = "X"
        Me.pChiudi.UseVisualStyleBackColor = true
        '
        'Elimina
        '
        Me.Elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Elimina.ForeColor = System.Drawing.Color.Black
        Me.Elimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Elimina.Location = New System.Drawing.Point(149, 96)
        Me.Elimina.Name = "Elimina"
        Me.Elimina.Size = New System.Drawing.Size(105, 24)
        Me.Elimina.TabIndex = 53
        Me.Elimina.Text = "elimina"
        Me.Elimina.UseVisualStyleBackColor = true
        Me.Elimina.zTipo = BrariZa.Bottone.TipiBottone.ConfermaSINO
        Me.Elimina.zTred = false
        '
        'EsercizioPredef
        '
        Me.EsercizioPredef.BackColor = System.Drawing.Color.Transparent
        Me.EsercizioPredef.Location = New System.Drawing.Point(87, 66)
        Me.EsercizioPredef.Name = "EsercizioPredef"
        Me.EsercizioPredef.Size = New System.Drawing.Size(119, 20)
        Me.EsercizioPredef.TabIndex = 52
        Me.EsercizioPredef.Value = ""
        Me.EsercizioPredef.zAllineaDx = false
        Me.EsercizioPredef.zCaption = "esercizio corrente"
        Me.EsercizioPredef.zColoreBlu = false
        Me.EsercizioPredef.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.EsercizioPredef.zLunLabel = 100
        Me.EsercizioPredef.zMaiuscolo = false
        Me.EsercizioPredef.zMaxDecimali = -1
        Me.EsercizioPredef.zMaxLength = 32767
        Me.EsercizioPredef.zMultiLine = false
        Me.EsercizioPredef.zNomeCampoField = Nothing
        Me.EsercizioPredef.zNumDecimali = 2
        Me.EsercizioPredef.zPriorita = 0
        Me.EsercizioPredef.zRsData = ""
        Me.EsercizioPredef.zTipo = GetType(Boolean)
        Me.EsercizioPredef.zToolTipDescrizione = Nothing
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(126, 33)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(105, 20)
        Me.AaData.TabIndex = 16
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = false
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = false
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.AaData.zLunLabel = 50
        Me.AaData.zMaiuscolo = false
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = false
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
        Me.DaData.Location = New System.Drawing.Point(15, 33)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(105, 20)
        Me.DaData.TabIndex = 15
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = false
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = false
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.DaData.zLunLabel = 50
        Me.DaData.zMaiuscolo = false
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = false
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'IdX
        '
        Me.IdX.BackColor = System.Drawing.Color.Transparent
        Me.IdX.Enabled = false
        Me.IdX.Location = New System.Drawing.Point(229, 0)
        Me.IdX.Name = "IdX"
        Me.IdX.Size = New System.Drawing.Size(25, 24)
        Me.IdX.TabIndex = 51
        Me.IdX.Value = ""
        Me.IdX.zAllineaDx = false
        Me.IdX.zCaption = "IdX"
        Me.IdX.zColoreBlu = false
        Me.IdX.zDimensione = BrariZa.Varie.Dimensioni.SuAuto
        Me.IdX.zLunLabel = 0
        Me.IdX.zMaiuscolo = false
        Me.IdX.zMaxDecimali = -1
        Me.IdX.zMaxLength = 32767
        Me.IdX.zMultiLine = false
        Me.IdX.zNomeCampoField = Nothing
        Me.IdX.zNumDecimali = 2
        Me.IdX.zPriorita = 0
        Me.IdX.zRsData = ""
        Me.IdX.zTipo = GetType(Short)
        Me.IdX.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Enabled = false
        Me.Cod.Location = New System.Drawing.Point(15, 7)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(73, 20)
        Me.Cod.TabIndex = 49
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = false
        Me.Cod.zCaption = "cod"
        Me.Cod.zColoreBlu = false
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Cod.zLunLabel = 30
        Me.Cod.zMaiuscolo = false
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 2
        Me.Cod.zMultiLine = false
        Me.Cod.zNomeCampoField = Nothing
        Me.Cod.zNumDecimali = 2
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = ""
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'ConfermaEsercizio
        '
        Me.ConfermaEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.ConfermaEsercizio.ForeColor = System.Drawing.Color.Black
        Me.ConfermaEsercizio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaEsercizio.Location = New System.Drawing.Point(29, 96)
        Me.ConfermaEsercizio.Name = "ConfermaEsercizio"
        Me.ConfermaEsercizio.Size = New System.Drawing.Size(105, 23)
        Me.ConfermaEsercizio.TabIndex = 48
        Me.ConfermaEsercizio.Text = "conferma"
        Me.ConfermaEsercizio.UseVisualStyleBackColor = true
        Me.ConfermaEsercizio.zTipo = BrariZa.Bottone.TipiBottone.ConfermaSINO
        Me.ConfermaEsercizio.zTred = false
        '
        'GrigliaEsercizi
        '
        Me.GrigliaEsercizi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaEsercizi.Location = New System.Drawing.Point(25, 95)
        Me.GrigliaEsercizi.Name = "GrigliaEsercizi"
        Me.GrigliaEsercizi.Size = New System.Drawing.Size(254, 177)
        Me.GrigliaEsercizi.TabIndex = 0
        Me.GrigliaEsercizi.zAbilitaCerca = true
        Me.GrigliaEsercizi.zAbilitaFiltra = false
        Me.GrigliaEsercizi.zAdattaColonneAlTitolo = false
        Me.GrigliaEsercizi.zAlternateColor = false
        Me.GrigliaEsercizi.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaEsercizi.zCaption = "elenco esercizi contabili "
        Me.GrigliaEsercizi.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaEsercizi.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaEsercizi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.GrigliaEsercizi.zNomeCampoIngresso = Nothing
        Me.GrigliaEsercizi.ZOrderBy = Nothing
        Me.GrigliaEsercizi.zOrdineDescrescente = false
        Me.GrigliaEsercizi.ZRecordSource = ""
        Me.GrigliaEsercizi.zSelezBluConAspRiga = true
        Me.GrigliaEsercizi.zSpessoreBordo = 1
        Me.GrigliaEsercizi.ZTabTemp = ""
        Me.GrigliaEsercizi.zTred = false
        Me.GrigliaEsercizi.zValoreIniziale = Nothing
        '
        'Nuovo
        '
        Me.Nuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Nuovo.ForeColor = System.Drawing.Color.Black
        Me.Nuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Nuovo.Location = New System.Drawing.Point(300, 124)
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(105, 34)
        Me.Nuovo.TabIndex = 63
        Me.Nuovo.Text = "nuovo esercizio contabile"
        Me.Nuovo.UseVisualStyleBackColor = true
        Me.Nuovo.zTipo = BrariZa.Bottone.TipiBottone.ConfermaSINO
        Me.Nuovo.zTred = false
        '
        'McTabPage1
        '
        Me.McTabPage1.Controls.Add(Me.AnnoX)
        Me.McTabPage1.Controls.Add(Me.FrameNuovoAnnoSolare)
        Me.McTabPage1.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage1.TabIndex = 0
        Me.McTabPage1.zEnabled = true
        Me.McTabPage1.zText = "Creazione nuovo anno"
        Me.McTabPage1.zVisible = true
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Enabled = false
        Me.AnnoX.Location = New System.Drawing.Point(14, 14)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(115, 23)
        Me.AnnoX.TabIndex = 49
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = false
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = false
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.AnnoX.zEsceAncheSeNonEsiste = false
        Me.AnnoX.zEventoBinocolo = false
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 40
        Me.AnnoX.zMaiuscolo = true
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = true
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = false
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = false
        '
        'FrameNuovoAnnoSolare
        '
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.RegimeDiCassa)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.McHelp1)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.UgualeAnnoSolare)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.OptTrimestrale2)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.OptMensile2)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.NuovoAnno)
        Me.FrameNuovoAnnoSolare.Controls.Add(Me.ConfermaNuovoAnno)
        Me.FrameNuovoAnnoSolare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameNuovoAnnoSolare.Location = New System.Drawing.Point(14, 58)
        Me.FrameNuovoAnnoSolare.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameNuovoAnnoSolare.Name = "FrameNuovoAnnoSolare"
        Me.FrameNuovoAnnoSolare.Size = New System.Drawing.Size(487, 265)
        Me.FrameNuovoAnnoSolare.TabIndex = 48
        Me.FrameNuovoAnnoSolare.zCaption = "Creazione nuovo anno"
        Me.FrameNuovoAnnoSolare.zColore = System.Drawing.Color.Transparent
        Me.FrameNuovoAnnoSolare.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameNuovoAnnoSolare.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.FrameNuovoAnnoSolare.zSpessoreBordo = 2
        Me.FrameNuovoAnnoSolare.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameNuovoAnnoSolare.zTred = false
        '
        'RegimeDiCassa
        '
        Me.RegimeDiCassa.BackColor = System.Drawing.Color.Transparent
        Me.RegimeDiCassa.Location = New System.Drawing.Point(112, 186)
        Me.RegimeDiCassa.Name = "RegimeDiCassa"
        Me.RegimeDiCassa.Size = New System.Drawing.Size(130, 23)
        Me.RegimeDiCassa.TabIndex = 88
        Me.RegimeDiCassa.Value = ""
        Me.RegimeDiCassa.zAllineaDx = false
        Me.RegimeDiCassa.zCaption = "Regime Di Cassa"
        Me.RegimeDiCassa.zColoreBlu = false
        Me.RegimeDiCassa.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.RegimeDiCassa.zLunLabel = 120
        Me.RegimeDiCassa.zMaiuscolo = false
        Me.RegimeDiCassa.zMaxDecimali = -1
        Me.RegimeDiCassa.zMaxLength = 16
        Me.RegimeDiCassa.zMultiLine = false
        Me.RegimeDiCassa.zNomeCampoField = Nothing
        Me.RegimeDiCassa.zNumDecimali = 2
        Me.RegimeDiCassa.zPriorita = 0
        Me.RegimeDiCassa.zRsData = ""
        Me.RegimeDiCassa.zTipo = GetType(Boolean)
        Me.RegimeDiCassa.zToolTipDescrizione = Nothing
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(11, 26)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(346, 40)
        Me.McHelp1.TabIndex = 7
        Me.McHelp1.TabStop = false
        Me.McHelp1.zCaption = "Clicca quì per istruzioni sull'creazione nuovo anno"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.MediaMedia
        Me.McHelp1.zFileDaAprire = "AnnoEdEercizi-McHelp.html#AperturaNuovoAnno"
        '
        'UgualeAnnoSolare
        '
        Me.UgualeAnnoSolare.BackColor = System.Drawing.Color.Transparent
        Me.UgualeAnnoSolare.Location = New System.Drawing.Point(112, 157)
        Me.UgualeAnnoSolare.Name = "UgualeAnnoSolare"
        Me.UgualeAnnoSolare.Size = New System.Drawing.Size(308, 23)
        Me.UgualeAnnoSolare.TabIndex = 5
        Me.UgualeAnnoSolare.Value = ""
        Me.UgualeAnnoSolare.zAllineaDx = false
        Me.UgualeAnnoSolare.zCaption = "Esercizio contabile coincidente con anno solare"
        Me.UgualeAnnoSolare.zColoreBlu = false
        Me.UgualeAnnoSolare.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.UgualeAnnoSolare.zLunLabel = 100
        Me.UgualeAnnoSolare.zMaiuscolo = false
        Me.UgualeAnnoSolare.zMaxDecimali = -1
        Me.UgualeAnnoSolare.zMaxLength = 32767
        Me.UgualeAnnoSolare.zMultiLine = false
        Me.UgualeAnnoSolare.zNomeCampoField = Nothing
        Me.UgualeAnnoSolare.zNumDecimali = 2
        Me.UgualeAnnoSolare.zPriorita = 0
        Me.UgualeAnnoSolare.zRsData = ""
        Me.UgualeAnnoSolare.zTipo = GetType(Boolean)
        Me.UgualeAnnoSolare.zToolTipDescrizione = Nothing
        '
        'OptTrimestrale2
        '
        Me.OptTrimestrale2.AutoSize = true
        Me.OptTrimestrale2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTrimestrale2.Location = New System.Drawing.Point(112, 131)
        Me.OptTrimestrale2.Name = "OptTrimestrale2"
        Me.OptTrimestrale2.Size = New System.Drawing.Size(188, 20)
        Me.OptTrimestrale2.TabIndex = 4
        Me.OptTrimestrale2.TabStop = true
        Me.OptTrimestrale2.Text = "Liquidazione iva trimestrale"
        Me.OptTrimestrale2.UseVisualStyleBackColor = true
        '
        'OptMensile2
        '
        Me.OptMensile2.AutoSize = true
        Me.OptMensile2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMensile2.Location = New System.Drawing.Point(112, 114)
        Me.OptMensile2.Name = "OptMensile2"
        Me.OptMensile2.Size = New System.Drawing.Size(173, 20)
        Me.OptMensile2.TabIndex = 3
        Me.OptMensile2.TabStop = true
        Me.OptMensile2.Text = "Liquidazione iva mensile"
        Me.OptMensile2.UseVisualStyleBackColor = true
        '
        'NuovoAnno
        '
        Me.NuovoAnno.BackColor = System.Drawing.Color.Transparent
        Me.NuovoAnno.Location = New System.Drawing.Point(112, 85)
        Me.NuovoAnno.Name = "NuovoAnno"
        Me.NuovoAnno.Size = New System.Drawing.Size(144, 24)
        Me.NuovoAnno.TabIndex = 0
        Me.NuovoAnno.Value = ""
        Me.NuovoAnno.zAllineaDx = false
        Me.NuovoAnno.zCaption = "Nuovo anno"
        Me.NuovoAnno.zColoreBlu = false
        Me.NuovoAnno.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.NuovoAnno.zLunLabel = 90
        Me.NuovoAnno.zMaiuscolo = false
        Me.NuovoAnno.zMaxDecimali = -1
        Me.NuovoAnno.zMaxLength = 32767
        Me.NuovoAnno.zMultiLine = false
        Me.NuovoAnno.zNomeCampoField = Nothing
        Me.NuovoAnno.zNumDecimali = 2
        Me.NuovoAnno.zPriorita = 0
        Me.NuovoAnno.zRsData = ""
        Me.NuovoAnno.zTipo = GetType(Short)
        Me.NuovoAnno.zToolTipDescrizione = Nothing
        '
        'ConfermaNuovoAnno
        '
        Me.ConfermaNuovoAnno.AutoSize = true
        Me.ConfermaNuovoAnno.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaNuovoAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Bold)
        Me.ConfermaNuovoAnno.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaNuovoAnno.Image = CType(resources.GetObject("ConfermaNuovoAnno.Image"),System.Drawing.Image)
        Me.ConfermaNuovoAnno.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaNuovoAnno.Location = New System.Drawing.Point(112, 215)
        Me.ConfermaNuovoAnno.Name = "ConfermaNuovoAnno"
        Me.ConfermaNuovoAnno.Size = New System.Drawing.Size(291, 33)
        Me.ConfermaNuovoAnno.TabIndex = 2
        Me.ConfermaNuovoAnno.Text = "Conferma creazione nuovo anno"
        Me.ConfermaNuovoAnno.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaNuovoAnno.UseVisualStyleBackColor = true
        Me.ConfermaNuovoAnno.zTipo = BrariZa.Bottone.TipiBottone.OK_Ok
        Me.ConfermaNuovoAnno.zTred = false
        '
        'McTabPage6
        '
        Me.McTabPage6.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage6.Name = "McTabPage6"
        Me.McTabPage6.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage6.TabIndex = 5
        Me.McTabPage6.zEnabled = true
        Me.McTabPage6.zText = "x"
        Me.McTabPage6.zVisible = true
        '
        'McTabPage5
        '
        Me.McTabPage5.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage5.Name = "McTabPage5"
        Me.McTabPage5.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage5.TabIndex = 4
        Me.McTabPage5.zEnabled = true
        Me.McTabPage5.zText = "x"
        Me.McTabPage5.zVisible = true
        '
        'McTabPage4
        '
        Me.McTabPage4.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage4.Name = "McTabPage4"
        Me.McTabPage4.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage4.TabIndex = 3
        Me.McTabPage4.zEnabled = true
        Me.McTabPage4.zText = "x"
        Me.McTabPage4.zVisible = true
        '
        'McTabPage3
        '
        Me.McTabPage3.Location = New System.Drawing.Point(2, 41)
        Me.McTabPage3.Name = "McTabPage3"
        Me.McTabPage3.Size = New System.Drawing.Size(647, 367)
        Me.McTabPage3.TabIndex = 2
        Me.McTabPage3.zEnabled = true
        Me.McTabPage3.zText = "x"
        Me.McTabPage3.zVisible = true
        '
        'AnnoEdEercizi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(679, 430)
        Me.Controls.Add(Me.McTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Name = "AnnoEdEercizi"
        Me.Text = "Apertura anno ed esercizi contabili diversi da anno solare"
        Me.McTab1.ResumeLayout(false)
        Me.McTabPage2.ResumeLayout(false)
        Me.FrameDiversoAnnoSolare.ResumeLayout(false)
        Me.FrameEsercizio.ResumeLayout(false)
        Me.McTabPage1.ResumeLayout(false)
        Me.FrameNuovoAnnoSolare.ResumeLayout(false)
        Me.FrameNuovoAnnoSolare.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents McTab1 As BrariZa.McTab
    Friend WithEvents McTabPage3 As BrariZa.McTabPage
    Friend WithEvents McTabPage2 As BrariZa.McTabPage
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents McTabPage4 As BrariZa.McTabPage
    Friend WithEvents McTabPage5 As BrariZa.McTabPage
    Friend WithEvents FrameDiversoAnnoSolare As BrariZa.Frame
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents Elimina As BrariZa.Bottone
    Friend WithEvents EsercizioPredef As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents IdX As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents ConfermaEsercizio As BrariZa.Bottone
    Friend WithEvents GrigliaEsercizi As BrariZa.GrigliaX
    Friend WithEvents Nuovo As BrariZa.Bottone
    Friend WithEvents FrameNuovoAnnoSolare As BrariZa.Frame
    Friend WithEvents UgualeAnnoSolare As BrariZa.iDatiText
    Friend WithEvents OptTrimestrale2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptMensile2 As System.Windows.Forms.RadioButton
    Friend WithEvents NuovoAnno As BrariZa.iDatiText
    Friend WithEvents ConfermaNuovoAnno As BrariZa.Bottone
    Friend WithEvents McTabPage6 As BrariZa.McTabPage
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pChiudi As System.Windows.Forms.Button
    Friend WithEvents RegimeDiCassa As BrariZa.iDatiText
End Class
