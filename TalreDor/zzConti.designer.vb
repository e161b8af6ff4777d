<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zzConti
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zzConti))
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.Frame99 = New BrariZa.Frame
        Me.Immobilizz = New BrariZa.iDatiText
        Me.EscludoDaFiscale = New BrariZa.iDatiText
        Me.CeeAvere = New BrariZa.Rt
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine
        Me.CeeDare = New BrariZa.Rt
        Me.ContoCostiNonDed = New BrariZa.Rt
        Me.PercCostoNonDed = New BrariZa.iDatiText
        Me.McHelp2 = New BrariZa.McHelp
        Me.RitenutaBFatture = New BrariZa.Rt
        Me.FrameDatiXRegistrazFatture = New BrariZa.Frame
        Me.Pagamento = New BrariZa.Rt
        Me.CodIvaFatture = New BrariZa.Rt
        Me.CfpFatture = New BrariZa.RtCombo
        Me.ContropFatture = New BrariZa.Rt
        Me.FrameContoRiepCF = New BrariZa.Frame
        Me.OptF = New System.Windows.Forms.RadioButton
        Me.OptC = New System.Windows.Forms.RadioButton
        Me.OptP = New System.Windows.Forms.RadioButton
        Me.ContoRiepCF = New BrariZa.iDatiText
        Me.PatrEcon = New BrariZa.RtCombo
        Me.RitenutaAFatture = New BrariZa.Rt
        Me.Conto = New BrariZa.iDatiText
        Me.Mastro = New BrariZa.Rt
        Me.PLeggeSaldo = New BrariZa.Bottone(Me.components)
        Me.Descrizione1 = New BrariZa.iDatiText
        Me.CFP = New BrariZa.RtCombo
        Me.Fisso = New BrariZa.iDatiText
        Me.Cod = New BrariZa.iDatiText
        Me.CFPX = New BrariZa.RtCombo
        Me.Frame1 = New BrariZa.Frame
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt
        Me.TabControl1 = New BrariZa.McTab
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Frame2 = New BrariZa.Frame
        Me.pConfermaImportazione = New System.Windows.Forms.Button
        Me.OptImportazDefinitiva = New System.Windows.Forms.RadioButton
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.OptImportazSimulata = New System.Windows.Forms.RadioButton
        Me.ListDitteX = New System.Windows.Forms.ListBox
        Me.LabelImportaz = New BrariZa.LabelMultiLine
        Me.ContoRicaviDefault = New BrariZa.Rt
        Me.McHelp1 = New BrariZa.McHelp
        Me.Frame5 = New BrariZa.Frame
        Me.DettaglioCF = New BrariZa.iDatiText
        Me.PConfermaStConti = New BrariZa.Bottone(Me.components)
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame99.SuspendLayout()
        Me.FrameDatiXRegistrazFatture.SuspendLayout()
        Me.FrameContoRiepCF.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(668, 513)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 115
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.PElimina.zTred = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(543, 513)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 114
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Tasto
        Me.PConferma.zTred = False
        '
        'Frame99
        '
        Me.Frame99.Controls.Add(Me.Immobilizz)
        Me.Frame99.Controls.Add(Me.EscludoDaFiscale)
        Me.Frame99.Controls.Add(Me.CeeAvere)
        Me.Frame99.Controls.Add(Me.LabelMultiLine3)
        Me.Frame99.Controls.Add(Me.CeeDare)
        Me.Frame99.Controls.Add(Me.ContoCostiNonDed)
        Me.Frame99.Controls.Add(Me.PercCostoNonDed)
        Me.Frame99.Controls.Add(Me.McHelp2)
        Me.Frame99.Controls.Add(Me.RitenutaBFatture)
        Me.Frame99.Controls.Add(Me.FrameDatiXRegistrazFatture)
        Me.Frame99.Controls.Add(Me.FrameContoRiepCF)
        Me.Frame99.Controls.Add(Me.PatrEcon)
        Me.Frame99.Controls.Add(Me.RitenutaAFatture)
        Me.Frame99.Controls.Add(Me.Conto)
        Me.Frame99.Controls.Add(Me.Mastro)
        Me.Frame99.Controls.Add(Me.PLeggeSaldo)
        Me.Frame99.Controls.Add(Me.Descrizione1)
        Me.Frame99.Controls.Add(Me.CFP)
        Me.Frame99.Controls.Add(Me.Fisso)
        Me.Frame99.Controls.Add(Me.Cod)
        Me.Frame99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame99.Location = New System.Drawing.Point(5, 4)
        Me.Frame99.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame99.Name = "Frame99"
        Me.Frame99.Size = New System.Drawing.Size(736, 493)
        Me.Frame99.TabIndex = 56
        Me.Frame99.zCaption = ""
        Me.Frame99.zColore = System.Drawing.Color.Transparent
        Me.Frame99.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame99.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame99.zSpessoreBordo = 0
        Me.Frame99.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame99.zTred = False
        '
        'Immobilizz
        '
        Me.Immobilizz.BackColor = System.Drawing.Color.Transparent
        Me.Immobilizz.Location = New System.Drawing.Point(13, 325)
        Me.Immobilizz.Name = "Immobilizz"
        Me.Immobilizz.Size = New System.Drawing.Size(224, 21)
        Me.Immobilizz.TabIndex = 542
        Me.Immobilizz.Value = ""
        Me.Immobilizz.zAllineaDx = False
        Me.Immobilizz.zCaption = "Conto riservato alle immobilizzazioni"
        Me.Immobilizz.zColoreBlu = False
        Me.Immobilizz.zDimensione = BrariZa.Varie.Dimensioni.X
        Me.Immobilizz.zLunLabel = 130
        Me.Immobilizz.zMaiuscolo = False
        Me.Immobilizz.zMaxDecimali = -1
        Me.Immobilizz.zMaxLength = 32767
        Me.Immobilizz.zMultiLine = False
        Me.Immobilizz.zNomeCampoField = ""
        Me.Immobilizz.zNumDecimali = 0
        Me.Immobilizz.zPriorita = 0
        Me.Immobilizz.zRsData = ""
        Me.Immobilizz.zTipo = GetType(Boolean)
        Me.Immobilizz.zToolTipDescrizione = Nothing
        '
        'EscludoDaFiscale
        '
        Me.EscludoDaFiscale.BackColor = System.Drawing.Color.Transparent
        Me.EscludoDaFiscale.Location = New System.Drawing.Point(587, 358)
        Me.EscludoDaFiscale.Name = "EscludoDaFiscale"
        Me.EscludoDaFiscale.Size = New System.Drawing.Size(186, 60)
        Me.EscludoDaFiscale.TabIndex = 541
        Me.EscludoDaFiscale.Value = ""
        Me.EscludoDaFiscale.Visible = False
        Me.EscludoDaFiscale.zAllineaDx = False
        Me.EscludoDaFiscale.zCaption = "Conto da non considerare nel calcolo del risultato fiscale (es. costi non deducib" & _
            "ili) "
        Me.EscludoDaFiscale.zColoreBlu = False
        Me.EscludoDaFiscale.zDimensione = BrariZa.Varie.Dimensioni.X
        Me.EscludoDaFiscale.zLunLabel = 130
        Me.EscludoDaFiscale.zMaiuscolo = False
        Me.EscludoDaFiscale.zMaxDecimali = -1
        Me.EscludoDaFiscale.zMaxLength = 32767
        Me.EscludoDaFiscale.zMultiLine = False
        Me.EscludoDaFiscale.zNomeCampoField = ""
        Me.EscludoDaFiscale.zNumDecimali = 0
        Me.EscludoDaFiscale.zPriorita = 0
        Me.EscludoDaFiscale.zRsData = "TaInte"
        Me.EscludoDaFiscale.zTipo = GetType(Boolean)
        Me.EscludoDaFiscale.zToolTipDescrizione = Nothing
        '
        'CeeAvere
        '
        Me.CeeAvere.BackColor = System.Drawing.Color.Transparent
        Me.CeeAvere.Location = New System.Drawing.Point(387, 283)
        Me.CeeAvere.Name = "CeeAvere"
        Me.CeeAvere.Size = New System.Drawing.Size(237, 23)
        Me.CeeAvere.TabIndex = 110
        Me.CeeAvere.Value = ""
        Me.CeeAvere.Visible = False
        Me.CeeAvere.zAllineaDx = False
        Me.CeeAvere.zCaption = "Avere"
        Me.CeeAvere.zColoreBlu = False
        Me.CeeAvere.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.CeeAvere.zEsceAncheSeNonEsiste = False
        Me.CeeAvere.zEventoBinocolo = False
        Me.CeeAvere.zINIfile = ""
        Me.CeeAvere.zLunCod = 80
        Me.CeeAvere.zLunLabel = 45
        Me.CeeAvere.zMaiuscolo = True
        Me.CeeAvere.zMaxLength = 32767
        Me.CeeAvere.zNomeCampoDescr = "Descrizione"
        Me.CeeAvere.zNomeCampoDescr1 = ""
        Me.CeeAvere.zNomeCampoField = ""
        Me.CeeAvere.zNomeCampoIngresso = "Cod"
        Me.CeeAvere.zObbligatorio = False
        Me.CeeAvere.zOrderBy = "Cod"
        Me.CeeAvere.zOrdineDescrescente = False
        Me.CeeAvere.zPriorita = 0
        Me.CeeAvere.zRecordSource = "select * from zcee"
        Me.CeeAvere.zRsData = "TaInte"
        Me.CeeAvere.zSt = Nothing
        Me.CeeAvere.zTipo = GetType(String)
        Me.CeeAvere.zTitolo = "Ricerca Ritenute"
        Me.CeeAvere.zToolTipDescrizione = Nothing
        Me.CeeAvere.zTrePt = False
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(478, 424)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(233, 44)
        Me.LabelMultiLine3.TabIndex = 540
        Me.LabelMultiLine3.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.XM
        Me.LabelMultiLine3.zText = "% e conto: per suddividere automaticamente la % di costo indeducibile in fase di " & _
            "registrazione fatture passive"
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CeeDare
        '
        Me.CeeDare.BackColor = System.Drawing.Color.Transparent
        Me.CeeDare.Location = New System.Drawing.Point(13, 273)
        Me.CeeDare.Name = "CeeDare"
        Me.CeeDare.Size = New System.Drawing.Size(611, 41)
        Me.CeeDare.TabIndex = 109
        Me.CeeDare.Value = ""
        Me.CeeDare.zAllineaDx = False
        Me.CeeDare.zCaption = "Collegamento per riclassificazione bilancio"
        Me.CeeDare.zColoreBlu = False
        Me.CeeDare.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.CeeDare.zEsceAncheSeNonEsiste = False
        Me.CeeDare.zEventoBinocolo = True
        Me.CeeDare.zINIfile = ""
        Me.CeeDare.zLunCod = 90
        Me.CeeDare.zLunLabel = 110
        Me.CeeDare.zMaiuscolo = True
        Me.CeeDare.zMaxLength = 32767
        Me.CeeDare.zNomeCampoDescr = "Descrizione"
        Me.CeeDare.zNomeCampoDescr1 = ""
        Me.CeeDare.zNomeCampoField = ""
        Me.CeeDare.zNomeCampoIngresso = "Cod"
        Me.CeeDare.zObbligatorio = False
        Me.CeeDare.zOrderBy = "Cod"
        Me.CeeDare.zOrdineDescrescente = False
        Me.CeeDare.zPriorita = 0
        Me.CeeDare.zRecordSource = "select * from zcee"
        Me.CeeDare.zRsData = "TaInte"
        Me.CeeDare.zSt = Nothing
        Me.CeeDare.zTipo = GetType(String)
        Me.CeeDare.zTitolo = "Codici riclassificazione bilancio"
        Me.CeeDare.zToolTipDescrizione = Nothing
        Me.CeeDare.zTrePt = False
        '
        'ContoCostiNonDed
        '
        Me.ContoCostiNonDed.BackColor = System.Drawing.Color.Transparent
        Me.ContoCostiNonDed.Location = New System.Drawing.Point(16, 439)
        Me.ContoCostiNonDed.Name = "ContoCostiNonDed"
        Me.ContoCostiNonDed.Size = New System.Drawing.Size(469, 23)
        Me.ContoCostiNonDed.TabIndex = 539
        Me.ContoCostiNonDed.Value = ""
        Me.ContoCostiNonDed.zAllineaDx = False
        Me.ContoCostiNonDed.zCaption = "Conto 'Costi non deducibili'"
        Me.ContoCostiNonDed.zColoreBlu = False
        Me.ContoCostiNonDed.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.ContoCostiNonDed.zEsceAncheSeNonEsiste = False
        Me.ContoCostiNonDed.zEventoBinocolo = True
        Me.ContoCostiNonDed.zINIfile = ""
        Me.ContoCostiNonDed.zLunCod = 60
        Me.ContoCostiNonDed.zLunLabel = 140
        Me.ContoCostiNonDed.zMaiuscolo = True
        Me.ContoCostiNonDed.zMaxLength = 32767
        Me.ContoCostiNonDed.zNomeCampoDescr = "Descrizione1"
        Me.ContoCostiNonDed.zNomeCampoDescr1 = ""
        Me.ContoCostiNonDed.zNomeCampoField = ""
        Me.ContoCostiNonDed.zNomeCampoIngresso = "cod"
        Me.ContoCostiNonDed.zObbligatorio = False
        Me.ContoCostiNonDed.zOrderBy = "cod"
        Me.ContoCostiNonDed.zOrdineDescrescente = False
        Me.ContoCostiNonDed.zPriorita = 0
        Me.ContoCostiNonDed.zRecordSource = "Select * from ZConti where cfp='P' and ContoRiepCF='P'"
        Me.ContoCostiNonDed.zRsData = "TaInte"
        Me.ContoCostiNonDed.zSt = Nothing
        Me.ContoCostiNonDed.zTipo = GetType(String)
        Me.ContoCostiNonDed.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoCostiNonDed.zToolTipDescrizione = Nothing
        Me.ContoCostiNonDed.zTrePt = False
        '
        'PercCostoNonDed
        '
        Me.PercCostoNonDed.AllowDrop = True
        Me.PercCostoNonDed.BackColor = System.Drawing.Color.Transparent
        Me.PercCostoNonDed.Location = New System.Drawing.Point(16, 418)
        Me.PercCostoNonDed.Name = "PercCostoNonDed"
        Me.PercCostoNonDed.Size = New System.Drawing.Size(194, 20)
        Me.PercCostoNonDed.TabIndex = 538
        Me.PercCostoNonDed.Value = ""
        Me.PercCostoNonDed.zAllineaDx = False
        Me.PercCostoNonDed.zCaption = "% non deducibile del costo"
        Me.PercCostoNonDed.zColoreBlu = False
        Me.PercCostoNonDed.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.PercCostoNonDed.zLunLabel = 140
        Me.PercCostoNonDed.zMaiuscolo = False
        Me.PercCostoNonDed.zMaxDecimali = -1
        Me.PercCostoNonDed.zMaxLength = 32767
        Me.PercCostoNonDed.zMultiLine = False
        Me.PercCostoNonDed.zNomeCampoField = Nothing
        Me.PercCostoNonDed.zNumDecimali = 2
        Me.PercCostoNonDed.zPriorita = 0
        Me.PercCostoNonDed.zRsData = "TaInte"
        Me.PercCostoNonDed.zTipo = GetType(Short)
        Me.PercCostoNonDed.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(17, 19)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 121
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.MM
        Me.McHelp2.zFileDaAprire = "zzConti-McHelp.html#Dati"
        '
        'RitenutaBFatture
        '
        Me.RitenutaBFatture.BackColor = System.Drawing.Color.Transparent
        Me.RitenutaBFatture.Location = New System.Drawing.Point(17, 385)
        Me.RitenutaBFatture.Name = "RitenutaBFatture"
        Me.RitenutaBFatture.Size = New System.Drawing.Size(529, 20)
        Me.RitenutaBFatture.TabIndex = 112
        Me.RitenutaBFatture.Value = ""
        Me.RitenutaBFatture.zAllineaDx = False
        Me.RitenutaBFatture.zCaption = "Codice ritenuta B per fatture"
        Me.RitenutaBFatture.zColoreBlu = False
        Me.RitenutaBFatture.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.RitenutaBFatture.zEsceAncheSeNonEsiste = False
        Me.RitenutaBFatture.zEventoBinocolo = False
        Me.RitenutaBFatture.zINIfile = ""
        Me.RitenutaBFatture.zLunCod = 35
        Me.RitenutaBFatture.zLunLabel = 150
        Me.RitenutaBFatture.zMaiuscolo = True
        Me.RitenutaBFatture.zMaxLength = 32767
        Me.RitenutaBFatture.zNomeCampoDescr = "Descrizione"
        Me.RitenutaBFatture.zNomeCampoDescr1 = ""
        Me.RitenutaBFatture.zNomeCampoField = ""
        Me.RitenutaBFatture.zNomeCampoIngresso = "Cod"
        Me.RitenutaBFatture.zObbligatorio = False
        Me.RitenutaBFatture.zOrderBy = "Cod"
        Me.RitenutaBFatture.zOrdineDescrescente = False
        Me.RitenutaBFatture.zPriorita = 0
        Me.RitenutaBFatture.zRecordSource = "select * from zritenute"
        Me.RitenutaBFatture.zRsData = "TaInte"
        Me.RitenutaBFatture.zSt = Nothing
        Me.RitenutaBFatture.zTipo = GetType(String)
        Me.RitenutaBFatture.zTitolo = "Ricerca Ritenute"
        Me.RitenutaBFatture.zToolTipDescrizione = Nothing
        Me.RitenutaBFatture.zTrePt = False
        '
        'FrameDatiXRegistrazFatture
        '
        Me.FrameDatiXRegistrazFatture.Controls.Add(Me.Pagamento)
        Me.FrameDatiXRegistrazFatture.Controls.Add(Me.CodIvaFatture)
        Me.FrameDatiXRegistrazFatture.Controls.Add(Me.CfpFatture)
        Me.FrameDatiXRegistrazFatture.Controls.Add(Me.ContropFatture)
        Me.FrameDatiXRegistrazFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiXRegistrazFatture.Location = New System.Drawing.Point(679, 222)
        Me.FrameDatiXRegistrazFatture.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDatiXRegistrazFatture.Name = "FrameDatiXRegistrazFatture"
        Me.FrameDatiXRegistrazFatture.Size = New System.Drawing.Size(591, 108)
        Me.FrameDatiXRegistrazFatture.TabIndex = 104
        Me.FrameDatiXRegistrazFatture.Visible = False
        Me.FrameDatiXRegistrazFatture.zCaption = "dati per registrazione fatture (normalmente si utilizzano per clienti e fornitori," & _
            " raramente per i conti)"
        Me.FrameDatiXRegistrazFatture.zColore = System.Drawing.Color.Transparent
        Me.FrameDatiXRegistrazFatture.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameDatiXRegistrazFatture.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiXRegistrazFatture.zSpessoreBordo = 1
        Me.FrameDatiXRegistrazFatture.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameDatiXRegistrazFatture.zTred = False
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(12, 25)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(529, 23)
        Me.Pagamento.TabIndex = 113
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = False
        Me.Pagamento.zCaption = "Codice pagamento"
        Me.Pagamento.zColoreBlu = False
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.Pagamento.zEsceAncheSeNonEsiste = False
        Me.Pagamento.zEventoBinocolo = False
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 80
        Me.Pagamento.zLunLabel = 130
        Me.Pagamento.zMaiuscolo = True
        Me.Pagamento.zMaxLength = 32767
        Me.Pagamento.zNomeCampoDescr = "Descrizione"
        Me.Pagamento.zNomeCampoDescr1 = ""
        Me.Pagamento.zNomeCampoField = ""
        Me.Pagamento.zNomeCampoIngresso = "Cod"
        Me.Pagamento.zObbligatorio = False
        Me.Pagamento.zOrderBy = "Cod"
        Me.Pagamento.zOrdineDescrescente = False
        Me.Pagamento.zPriorita = 0
        Me.Pagamento.zRecordSource = "select * from zpagamento"
        Me.Pagamento.zRsData = "TaInte"
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = "Ricerca codici pagamento"
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = False
        '
        'CodIvaFatture
        '
        Me.CodIvaFatture.BackColor = System.Drawing.Color.Transparent
        Me.CodIvaFatture.Location = New System.Drawing.Point(12, 82)
        Me.CodIvaFatture.Name = "CodIvaFatture"
        Me.CodIvaFatture.Size = New System.Drawing.Size(529, 23)
        Me.CodIvaFatture.TabIndex = 87
        Me.CodIvaFatture.Value = ""
        Me.CodIvaFatture.zAllineaDx = False
        Me.CodIvaFatture.zCaption = "Codice iva"
        Me.CodIvaFatture.zColoreBlu = False
        Me.CodIvaFatture.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.CodIvaFatture.zEsceAncheSeNonEsiste = False
        Me.CodIvaFatture.zEventoBinocolo = False
        Me.CodIvaFatture.zINIfile = ""
        Me.CodIvaFatture.zLunCod = 80
        Me.CodIvaFatture.zLunLabel = 130
        Me.CodIvaFatture.zMaiuscolo = True
        Me.CodIvaFatture.zMaxLength = 32767
        Me.CodIvaFatture.zNomeCampoDescr = "Descrizione"
        Me.CodIvaFatture.zNomeCampoDescr1 = ""
        Me.CodIvaFatture.zNomeCampoField = ""
        Me.CodIvaFatture.zNomeCampoIngresso = "Cod"
        Me.CodIvaFatture.zObbligatorio = False
        Me.CodIvaFatture.zOrderBy = "Cod"
        Me.CodIvaFatture.zOrdineDescrescente = False
        Me.CodIvaFatture.zPriorita = 0
        Me.CodIvaFatture.zRecordSource = "select * from zcodiciiva"
        Me.CodIvaFatture.zRsData = "TaInte"
        Me.CodIvaFatture.zSt = Nothing
        Me.CodIvaFatture.zTipo = GetType(String)
        Me.CodIvaFatture.zTitolo = "Ricerca Codici Iva"
        Me.CodIvaFatture.zToolTipDescrizione = Nothing
        Me.CodIvaFatture.zTrePt = False
        '
        'CfpFatture
        '
        Me.CfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.CfpFatture.Location = New System.Drawing.Point(12, 54)
        Me.CfpFatture.Name = "CfpFatture"
        Me.CfpFatture.Size = New System.Drawing.Size(111, 21)
        Me.CfpFatture.TabIndex = 86
        Me.CfpFatture.Value = ""
        Me.CfpFatture.zAllineaDx = False
        Me.CfpFatture.zCaption = "Contropartita"
        Me.CfpFatture.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.CfpFatture.zLunLabel = 90
        Me.CfpFatture.zNomeCampoField = ""
        Me.CfpFatture.zPriorita = 1
        Me.CfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpFatture.zRsData = "TaInte"
        Me.CfpFatture.zT1Invisible = False
        '
        'ContropFatture
        '
        Me.ContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.ContropFatture.Location = New System.Drawing.Point(12, 54)
        Me.ContropFatture.Name = "ContropFatture"
        Me.ContropFatture.Size = New System.Drawing.Size(529, 22)
        Me.ContropFatture.TabIndex = 85
        Me.ContropFatture.Value = ""
        Me.ContropFatture.zAllineaDx = False
        Me.ContropFatture.zCaption = ""
        Me.ContropFatture.zColoreBlu = False
        Me.ContropFatture.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.ContropFatture.zEsceAncheSeNonEsiste = False
        Me.ContropFatture.zEventoBinocolo = False
        Me.ContropFatture.zINIfile = ""
        Me.ContropFatture.zLunCod = 80
        Me.ContropFatture.zLunLabel = 130
        Me.ContropFatture.zMaiuscolo = True
        Me.ContropFatture.zMaxLength = 32767
        Me.ContropFatture.zNomeCampoDescr = "Descrizione1"
        Me.ContropFatture.zNomeCampoDescr1 = ""
        Me.ContropFatture.zNomeCampoField = ""
        Me.ContropFatture.zNomeCampoIngresso = "cod"
        Me.ContropFatture.zObbligatorio = False
        Me.ContropFatture.zOrderBy = "cod"
        Me.ContropFatture.zOrdineDescrescente = False
        Me.ContropFatture.zPriorita = 0
        Me.ContropFatture.zRecordSource = ""
        Me.ContropFatture.zRsData = "TaInte"
        Me.ContropFatture.zSt = Nothing
        Me.ContropFatture.zTipo = GetType(String)
        Me.ContropFatture.zTitolo = ""
        Me.ContropFatture.zToolTipDescrizione = Nothing
        Me.ContropFatture.zTrePt = False
        '
        'FrameContoRiepCF
        '
        Me.FrameContoRiepCF.Controls.Add(Me.OptF)
        Me.FrameContoRiepCF.Controls.Add(Me.OptC)
        Me.FrameContoRiepCF.Controls.Add(Me.OptP)
        Me.FrameContoRiepCF.Controls.Add(Me.ContoRiepCF)
        Me.FrameContoRiepCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContoRiepCF.Location = New System.Drawing.Point(13, 188)
        Me.FrameContoRiepCF.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameContoRiepCF.Name = "FrameContoRiepCF"
        Me.FrameContoRiepCF.Size = New System.Drawing.Size(647, 77)
        Me.FrameContoRiepCF.TabIndex = 104
        Me.FrameContoRiepCF.zCaption = "Conto riepilogativo"
        Me.FrameContoRiepCF.zColore = System.Drawing.Color.Transparent
        Me.FrameContoRiepCF.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameContoRiepCF.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameContoRiepCF.zSpessoreBordo = 1
        Me.FrameContoRiepCF.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameContoRiepCF.zTred = False
        '
        'OptF
        '
        Me.OptF.AutoSize = True
        Me.OptF.Location = New System.Drawing.Point(4, 53)
        Me.OptF.Name = "OptF"
        Me.OptF.Size = New System.Drawing.Size(151, 20)
        Me.OptF.TabIndex = 107
        Me.OptF.TabStop = True
        Me.OptF.Text = "riepilogativo Fornitori"
        Me.OptF.UseVisualStyleBackColor = True
        '
        'OptC
        '
        Me.OptC.AutoSize = True
        Me.OptC.Location = New System.Drawing.Point(4, 34)
        Me.OptC.Name = "OptC"
        Me.OptC.Size = New System.Drawing.Size(139, 20)
        Me.OptC.TabIndex = 106
        Me.OptC.TabStop = True
        Me.OptC.Text = "riepilogativo Clienti"
        Me.OptC.UseVisualStyleBackColor = True
        '
        'OptP
        '
        Me.OptP.AutoSize = True
        Me.OptP.Location = New System.Drawing.Point(4, 14)
        Me.OptP.Name = "OptP"
        Me.OptP.Size = New System.Drawing.Size(189, 20)
        Me.OptP.TabIndex = 105
        Me.OptP.TabStop = True
        Me.OptP.Text = "non è un conto riepilogativo"
        Me.OptP.UseVisualStyleBackColor = True
        '
        'ContoRiepCF
        '
        Me.ContoRiepCF.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepCF.Location = New System.Drawing.Point(190, 38)
        Me.ContoRiepCF.Name = "ContoRiepCF"
        Me.ContoRiepCF.Size = New System.Drawing.Size(98, 24)
        Me.ContoRiepCF.TabIndex = 7
        Me.ContoRiepCF.Value = ""
        Me.ContoRiepCF.Visible = False
        Me.ContoRiepCF.zAllineaDx = False
        Me.ContoRiepCF.zCaption = "ContoRiepCF"
        Me.ContoRiepCF.zColoreBlu = False
        Me.ContoRiepCF.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.ContoRiepCF.zLunLabel = 0
        Me.ContoRiepCF.zMaiuscolo = False
        Me.ContoRiepCF.zMaxDecimali = -1
        Me.ContoRiepCF.zMaxLength = 32767
        Me.ContoRiepCF.zMultiLine = False
        Me.ContoRiepCF.zNomeCampoField = Nothing
        Me.ContoRiepCF.zNumDecimali = 2
        Me.ContoRiepCF.zPriorita = 0
        Me.ContoRiepCF.zRsData = "TaInte"
        Me.ContoRiepCF.zTipo = GetType(String)
        Me.ContoRiepCF.zToolTipDescrizione = Nothing
        '
        'PatrEcon
        '
        Me.PatrEcon.BackColor = System.Drawing.SystemColors.Control
        Me.PatrEcon.Enabled = False
        Me.PatrEcon.Location = New System.Drawing.Point(515, 68)
        Me.PatrEcon.Name = "PatrEcon"
        Me.PatrEcon.Size = New System.Drawing.Size(205, 23)
        Me.PatrEcon.TabIndex = 8
        Me.PatrEcon.Value = ""
        Me.PatrEcon.zAllineaDx = False
        Me.PatrEcon.zCaption = "tipo"
        Me.PatrEcon.zDimensione = BrariZa.Varie.Dimensioni.MM
        Me.PatrEcon.zLunLabel = 35
        Me.PatrEcon.zNomeCampoField = ""
        Me.PatrEcon.zPriorita = 0
        Me.PatrEcon.zRecordSource = "select * from patrecon"
        Me.PatrEcon.zRsData = "TaInte"
        Me.PatrEcon.zT1Invisible = False
        '
        'RitenutaAFatture
        '
        Me.RitenutaAFatture.BackColor = System.Drawing.Color.Transparent
        Me.RitenutaAFatture.Location = New System.Drawing.Point(17, 359)
        Me.RitenutaAFatture.Name = "RitenutaAFatture"
        Me.RitenutaAFatture.Size = New System.Drawing.Size(529, 20)
        Me.RitenutaAFatture.TabIndex = 111
        Me.RitenutaAFatture.Value = ""
        Me.RitenutaAFatture.zAllineaDx = False
        Me.RitenutaAFatture.zCaption = "Codice ritenuta A per fatture"
        Me.RitenutaAFatture.zColoreBlu = False
        Me.RitenutaAFatture.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.RitenutaAFatture.zEsceAncheSeNonEsiste = False
        Me.RitenutaAFatture.zEventoBinocolo = False
        Me.RitenutaAFatture.zINIfile = ""
        Me.RitenutaAFatture.zLunCod = 35
        Me.RitenutaAFatture.zLunLabel = 150
        Me.RitenutaAFatture.zMaiuscolo = True
        Me.RitenutaAFatture.zMaxLength = 32767
        Me.RitenutaAFatture.zNomeCampoDescr = "Descrizione"
        Me.RitenutaAFatture.zNomeCampoDescr1 = ""
        Me.RitenutaAFatture.zNomeCampoField = ""
        Me.RitenutaAFatture.zNomeCampoIngresso = "Cod"
        Me.RitenutaAFatture.zObbligatorio = False
        Me.RitenutaAFatture.zOrderBy = "Cod"
        Me.RitenutaAFatture.zOrdineDescrescente = False
        Me.RitenutaAFatture.zPriorita = 0
        Me.RitenutaAFatture.zRecordSource = "select * from zritenute"
        Me.RitenutaAFatture.zRsData = "TaInte"
        Me.RitenutaAFatture.zSt = Nothing
        Me.RitenutaAFatture.zTipo = GetType(String)
        Me.RitenutaAFatture.zTitolo = "Ricerca Ritenute"
        Me.RitenutaAFatture.zToolTipDescrizione = Nothing
        Me.RitenutaAFatture.zTrePt = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(13, 97)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(157, 24)
        Me.Conto.TabIndex = 101
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.Conto.zLunLabel = 100
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxDecimali = -1
        Me.Conto.zMaxLength = 32767
        Me.Conto.zMultiLine = False
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNumDecimali = 0
        Me.Conto.zPriorita = 0
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zToolTipDescrizione = Nothing
        '
        'Mastro
        '
        Me.Mastro.BackColor = System.Drawing.Color.Transparent
        Me.Mastro.Location = New System.Drawing.Point(13, 68)
        Me.Mastro.Name = "Mastro"
        Me.Mastro.Size = New System.Drawing.Size(469, 24)
        Me.Mastro.TabIndex = 100
        Me.Mastro.Value = ""
        Me.Mastro.zAllineaDx = False
        Me.Mastro.zCaption = "Mastro"
        Me.Mastro.zColoreBlu = False
        Me.Mastro.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.Mastro.zEsceAncheSeNonEsiste = False
        Me.Mastro.zEventoBinocolo = False
        Me.Mastro.zINIfile = ""
        Me.Mastro.zLunCod = 60
        Me.Mastro.zLunLabel = 100
        Me.Mastro.zMaiuscolo = True
        Me.Mastro.zMaxLength = 32767
        Me.Mastro.zNomeCampoDescr = "descrizione"
        Me.Mastro.zNomeCampoDescr1 = ""
        Me.Mastro.zNomeCampoField = ""
        Me.Mastro.zNomeCampoIngresso = "cod"
        Me.Mastro.zObbligatorio = False
        Me.Mastro.zOrderBy = ""
        Me.Mastro.zOrdineDescrescente = False
        Me.Mastro.zPriorita = 0
        Me.Mastro.zRecordSource = "select * from mastri"
        Me.Mastro.zRsData = ""
        Me.Mastro.zSt = Nothing
        Me.Mastro.zTipo = GetType(String)
        Me.Mastro.zTitolo = ""
        Me.Mastro.zToolTipDescrizione = Nothing
        Me.Mastro.zTrePt = True
        '
        'PLeggeSaldo
        '
        Me.PLeggeSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PLeggeSaldo.ForeColor = System.Drawing.Color.Black
        Me.PLeggeSaldo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PLeggeSaldo.Location = New System.Drawing.Point(587, 124)
        Me.PLeggeSaldo.Name = "PLeggeSaldo"
        Me.PLeggeSaldo.Size = New System.Drawing.Size(133, 27)
        Me.PLeggeSaldo.TabIndex = 113
        Me.PLeggeSaldo.Text = "visualizza saldo"
        Me.PLeggeSaldo.UseVisualStyleBackColor = True
        Me.PLeggeSaldo.zTipo = BrariZa.Bottone.TipiBottone.cfpVisSaldo
        Me.PLeggeSaldo.zTred = False
        '
        'Descrizione1
        '
        Me.Descrizione1.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione1.Location = New System.Drawing.Point(13, 157)
        Me.Descrizione1.Name = "Descrizione1"
        Me.Descrizione1.Size = New System.Drawing.Size(514, 24)
        Me.Descrizione1.TabIndex = 103
        Me.Descrizione1.Value = ""
        Me.Descrizione1.zAllineaDx = False
        Me.Descrizione1.zCaption = "Descrizione"
        Me.Descrizione1.zColoreBlu = False
        Me.Descrizione1.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.Descrizione1.zLunLabel = 100
        Me.Descrizione1.zMaiuscolo = False
        Me.Descrizione1.zMaxDecimali = -1
        Me.Descrizione1.zMaxLength = 32767
        Me.Descrizione1.zMultiLine = False
        Me.Descrizione1.zNomeCampoField = Nothing
        Me.Descrizione1.zNumDecimali = 2
        Me.Descrizione1.zPriorita = 0
        Me.Descrizione1.zRsData = "TaInte"
        Me.Descrizione1.zTipo = GetType(String)
        Me.Descrizione1.zToolTipDescrizione = Nothing
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Enabled = False
        Me.CFP.Location = New System.Drawing.Point(640, 97)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(77, 21)
        Me.CFP.TabIndex = 111
        Me.CFP.Value = ""
        Me.CFP.Visible = False
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "RtCombo"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.CFP.zLunLabel = 53
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = "TaInte"
        Me.CFP.zT1Invisible = True
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(679, 38)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 24)
        Me.Fisso.TabIndex = 11
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.MM
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        Me.Fisso.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Enabled = False
        Me.Cod.Location = New System.Drawing.Point(13, 127)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(187, 24)
        Me.Cod.TabIndex = 102
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice conto"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.Cod.zLunLabel = 100
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'CFPX
        '
        Me.CFPX.BackColor = System.Drawing.Color.Transparent
        Me.CFPX.Location = New System.Drawing.Point(445, 37)
        Me.CFPX.Name = "CFPX"
        Me.CFPX.Size = New System.Drawing.Size(440, 24)
        Me.CFPX.TabIndex = 54
        Me.CFPX.Value = ""
        Me.CFPX.Visible = False
        Me.CFPX.zAllineaDx = True
        Me.CFPX.zCaption = "Selezionare CLIENTI, FORNITORI o CONTI"
        Me.CFPX.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.CFPX.zLunLabel = 300
        Me.CFPX.zNomeCampoField = ""
        Me.CFPX.zPriorita = 0
        Me.CFPX.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFPX.zRsData = ""
        Me.CFPX.zT1Invisible = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(23, 69)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(630, 63)
        Me.Frame1.TabIndex = 2
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(21, 14)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 3
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(23, 149)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(630, 90)
        Me.Frame3.TabIndex = 4
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(21, 44)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 6
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(21, 13)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(595, 24)
        Me.Rt1.TabIndex = 5
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.M
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = True
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 110
        Me.Rt1.zLunLabel = 65
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione1"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(772, 572)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.ContoRicaviDefault)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.CFPX)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(768, 549)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.pConfermaImportazione)
        Me.Frame2.Controls.Add(Me.OptImportazDefinitiva)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.OptImportazSimulata)
        Me.Frame2.Controls.Add(Me.ListDitteX)
        Me.Frame2.Controls.Add(Me.LabelImportaz)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(23, 389)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(703, 125)
        Me.Frame2.TabIndex = 535
        Me.Frame2.zCaption = "Importazione piano dei conti da altra ditta"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'pConfermaImportazione
        '
        Me.pConfermaImportazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaImportazione.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaImportazione.Location = New System.Drawing.Point(525, 64)
        Me.pConfermaImportazione.Name = "pConfermaImportazione"
        Me.pConfermaImportazione.Size = New System.Drawing.Size(163, 40)
        Me.pConfermaImportazione.TabIndex = 633
        Me.pConfermaImportazione.Text = "Conferma importazione"
        Me.pConfermaImportazione.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaImportazione.UseVisualStyleBackColor = True
        '
        'OptImportazDefinitiva
        '
        Me.OptImportazDefinitiva.AutoSize = True
        Me.OptImportazDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImportazDefinitiva.Location = New System.Drawing.Point(537, 41)
        Me.OptImportazDefinitiva.Name = "OptImportazDefinitiva"
        Me.OptImportazDefinitiva.Size = New System.Drawing.Size(129, 17)
        Me.OptImportazDefinitiva.TabIndex = 636
        Me.OptImportazDefinitiva.Text = "importazione definitiva"
        Me.OptImportazDefinitiva.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(16, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 61)
        Me.Label1.TabIndex = 634
        Me.Label1.Text = "Selezionare la ditta dalla quale importare >"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.S
        '
        'OptImportazSimulata
        '
        Me.OptImportazSimulata.AutoSize = True
        Me.OptImportazSimulata.Checked = True
        Me.OptImportazSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImportazSimulata.Location = New System.Drawing.Point(537, 26)
        Me.OptImportazSimulata.Name = "OptImportazSimulata"
        Me.OptImportazSimulata.Size = New System.Drawing.Size(125, 17)
        Me.OptImportazSimulata.TabIndex = 635
        Me.OptImportazSimulata.TabStop = True
        Me.OptImportazSimulata.Text = "importazione simulata"
        Me.OptImportazSimulata.UseVisualStyleBackColor = True
        '
        'ListDitteX
        '
        Me.ListDitteX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListDitteX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListDitteX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListDitteX.FormattingEnabled = True
        Me.ListDitteX.ItemHeight = 15
        Me.ListDitteX.Location = New System.Drawing.Point(109, 59)
        Me.ListDitteX.Name = "ListDitteX"
        Me.ListDitteX.Size = New System.Drawing.Size(296, 60)
        Me.ListDitteX.TabIndex = 632
        '
        'LabelImportaz
        '
        Me.LabelImportaz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelImportaz.Location = New System.Drawing.Point(6, 15)
        Me.LabelImportaz.Name = "LabelImportaz"
        Me.LabelImportaz.Size = New System.Drawing.Size(494, 71)
        Me.LabelImportaz.TabIndex = 638
        Me.LabelImportaz.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelImportaz.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.LabelImportaz.zText = resources.GetString("LabelImportaz.zText")
        Me.LabelImportaz.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ContoRicaviDefault
        '
        Me.ContoRicaviDefault.BackColor = System.Drawing.Color.Transparent
        Me.ContoRicaviDefault.Location = New System.Drawing.Point(495, 287)
        Me.ContoRicaviDefault.Name = "ContoRicaviDefault"
        Me.ContoRicaviDefault.Size = New System.Drawing.Size(598, 20)
        Me.ContoRicaviDefault.TabIndex = 109
        Me.ContoRicaviDefault.Value = ""
        Me.ContoRicaviDefault.Visible = False
        Me.ContoRicaviDefault.zAllineaDx = False
        Me.ContoRicaviDefault.zCaption = "ContoRicaviDefault"
        Me.ContoRicaviDefault.zColoreBlu = False
        Me.ContoRicaviDefault.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.ContoRicaviDefault.zEsceAncheSeNonEsiste = False
        Me.ContoRicaviDefault.zEventoBinocolo = True
        Me.ContoRicaviDefault.zINIfile = "RegistriIva,ContoErario"
        Me.ContoRicaviDefault.zLunCod = 80
        Me.ContoRicaviDefault.zLunLabel = 190
        Me.ContoRicaviDefault.zMaiuscolo = True
        Me.ContoRicaviDefault.zMaxLength = 32767
        Me.ContoRicaviDefault.zNomeCampoDescr = "Descrizione1"
        Me.ContoRicaviDefault.zNomeCampoDescr1 = ""
        Me.ContoRicaviDefault.zNomeCampoField = ""
        Me.ContoRicaviDefault.zNomeCampoIngresso = "cod"
        Me.ContoRicaviDefault.zObbligatorio = False
        Me.ContoRicaviDefault.zOrderBy = "cod"
        Me.ContoRicaviDefault.zOrdineDescrescente = False
        Me.ContoRicaviDefault.zPriorita = 0
        Me.ContoRicaviDefault.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoRicaviDefault.zRsData = ""
        Me.ContoRicaviDefault.zSt = Nothing
        Me.ContoRicaviDefault.zTipo = GetType(String)
        Me.ContoRicaviDefault.zTitolo = ""
        Me.ContoRicaviDefault.zToolTipDescrizione = Nothing
        Me.ContoRicaviDefault.zTrePt = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(23, 21)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(416, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.MM
        Me.McHelp1.zFileDaAprire = "zzConti-McHelp.html"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.DettaglioCF)
        Me.Frame5.Controls.Add(Me.PConfermaStConti)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(23, 249)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(630, 60)
        Me.Frame5.TabIndex = 7
        Me.Frame5.zCaption = "Stampa piano dei conti"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'DettaglioCF
        '
        Me.DettaglioCF.BackColor = System.Drawing.Color.Transparent
        Me.DettaglioCF.Location = New System.Drawing.Point(30, 16)
        Me.DettaglioCF.Name = "DettaglioCF"
        Me.DettaglioCF.Size = New System.Drawing.Size(176, 23)
        Me.DettaglioCF.TabIndex = 8
        Me.DettaglioCF.Value = ""
        Me.DettaglioCF.zAllineaDx = False
        Me.DettaglioCF.zCaption = "dettaglio clienti e fornitori"
        Me.DettaglioCF.zColoreBlu = False
        Me.DettaglioCF.zDimensione = BrariZa.Varie.Dimensioni.MM
        Me.DettaglioCF.zLunLabel = 100
        Me.DettaglioCF.zMaiuscolo = False
        Me.DettaglioCF.zMaxDecimali = -1
        Me.DettaglioCF.zMaxLength = 32767
        Me.DettaglioCF.zMultiLine = False
        Me.DettaglioCF.zNomeCampoField = Nothing
        Me.DettaglioCF.zNumDecimali = 2
        Me.DettaglioCF.zPriorita = 0
        Me.DettaglioCF.zRsData = ""
        Me.DettaglioCF.zTipo = GetType(Boolean)
        Me.DettaglioCF.zToolTipDescrizione = Nothing
        '
        'PConfermaStConti
        '
        Me.PConfermaStConti.AutoSize = True
        Me.PConfermaStConti.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaStConti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaStConti.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaStConti.Image = CType(resources.GetObject("PConfermaStConti.Image"), System.Drawing.Image)
        Me.PConfermaStConti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaStConti.Location = New System.Drawing.Point(212, 16)
        Me.PConfermaStConti.Name = "PConfermaStConti"
        Me.PConfermaStConti.Size = New System.Drawing.Size(208, 33)
        Me.PConfermaStConti.TabIndex = 9
        Me.PConfermaStConti.Text = "Stampa piano dei conti"
        Me.PConfermaStConti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaStConti.UseVisualStyleBackColor = True
        Me.PConfermaStConti.zTipo = BrariZa.Bottone.TipiBottone.StampaFiltrato
        Me.PConfermaStConti.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(768, 549)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(4, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(761, 524)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame99)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(757, 501)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = ""
        Me.TabDati1.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(757, 501)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = ""
        Me.TabDati2.zVisible = True
        '
        'zzConti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 572)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.Name = "zzConti"
        Me.Tag = "NOTAB"
        Me.Text = "Anagrafica conti del piano dei conti"
        Me.Frame99.ResumeLayout(False)
        Me.FrameDatiXRegistrazFatture.ResumeLayout(False)
        Me.FrameContoRiepCF.ResumeLayout(False)
        Me.FrameContoRiepCF.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame99 As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Descrizione1 As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents FrameDatiXRegistrazFatture As BrariZa.Frame
    Friend WithEvents CFPX As BrariZa.RtCombo
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents CfpFatture As BrariZa.RtCombo
    Friend WithEvents ContropFatture As BrariZa.Rt
    Friend WithEvents RitenutaAFatture As BrariZa.Rt
    Friend WithEvents CodIvaFatture As BrariZa.Rt
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents ContoRiepCF As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents PLeggeSaldo As BrariZa.Bottone
    Friend WithEvents Mastro As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.iDatiText
    Friend WithEvents PatrEcon As BrariZa.RtCombo
    Friend WithEvents CeeAvere As BrariZa.Rt
    Friend WithEvents CeeDare As BrariZa.Rt
    Friend WithEvents FrameContoRiepCF As BrariZa.Frame
    Friend WithEvents OptF As System.Windows.Forms.RadioButton
    Friend WithEvents OptC As System.Windows.Forms.RadioButton
    Friend WithEvents OptP As System.Windows.Forms.RadioButton
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConfermaStConti As BrariZa.Bottone
    Friend WithEvents DettaglioCF As BrariZa.iDatiText
    Friend WithEvents RitenutaBFatture As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents ContoRicaviDefault As BrariZa.Rt
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents ContoCostiNonDed As BrariZa.Rt
    Friend WithEvents PercCostoNonDed As BrariZa.iDatiText
    Friend WithEvents EscludoDaFiscale As BrariZa.iDatiText
    Friend WithEvents Immobilizz As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents pConfermaImportazione As System.Windows.Forms.Button
    Friend WithEvents OptImportazDefinitiva As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents OptImportazSimulata As System.Windows.Forms.RadioButton
    Friend WithEvents ListDitteX As System.Windows.Forms.ListBox
    Friend WithEvents LabelImportaz As BrariZa.LabelMultiLine
End Class
