<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCodiciRitenute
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCodiciRitenute))
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.CausaleArt = New BrariZa.Rt()
        Me.Conto = New BrariZa.Rt()
        Me.Perc = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Enasarco = New BrariZa.iDatiText()
        Me.Frame2 = New BrariZa.Frame()
        Me.TipoRitenuta = New BrariZa.Rt()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.CausalePagamento = New BrariZa.iDatiText()
        Me.SplitPay = New BrariZa.iDatiText()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.McHelp2 = New BrariZa.McHelp()
        Me.DescrPerFat = New BrariZa.iDatiText()
        Me.PercImp = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame1.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabInserimentoDati.SuspendLayout
        Me.TabControlInserimentoDati.SuspendLayout
        Me.TabDati1.SuspendLayout
        Me.Frame2.SuspendLayout
        Me.TabNuovoApri.SuspendLayout
        Me.SuspendLayout
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.Location = New System.Drawing.Point(27, 86)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(503, 56)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = false
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = true
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"),System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(15, 13)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 2
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = true
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = false
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.Location = New System.Drawing.Point(27, 178)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 70)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = false
        '
        'PApri
        '
        Me.PApri.AutoSize = true
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"),System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 34)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 21
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = true
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = false
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 4)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(472, 23)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = false
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = false
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Rt1.zEsceAncheSeNonEsiste = false
        Me.Rt1.zEventoBinocolo = false
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 50
        Me.Rt1.zLunLabel = 50
        Me.Rt1.zMaiuscolo = true
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = false
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = false
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zTrePt = false
        '
        'PElimina
        '
        Me.PElimina.AutoSize = true
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"),System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(553, 428)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = true
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Cancella
        Me.PElimina.zTred = false
        '
        'PConferma
        '
        Me.PConferma.AutoSize = true
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"),System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(447, 428)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = true
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = false
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(378, 237)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(529, 23)
        Me.CausaleArt.TabIndex = 92
        Me.CausaleArt.Value = ""
        Me.CausaleArt.Visible = false
        Me.CausaleArt.zAllineaDx = false
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = false
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CausaleArt.zEsceAncheSeNonEsiste = false
        Me.CausaleArt.zEventoBinocolo = false
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 80
        Me.CausaleArt.zLunLabel = 140
        Me.CausaleArt.zMaiuscolo = true
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = ""
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = false
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = false
        Me.CausaleArt.zPriorita = 0
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "TaInte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleArt.zTrePt = true
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(17, 237)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(528, 23)
        Me.Conto.TabIndex = 91
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = false
        Me.Conto.zCaption = "Contropartita"
        Me.Conto.zColoreBlu = false
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Conto.zEsceAncheSeNonEsiste = false
        Me.Conto.zEventoBinocolo = true
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 140
        Me.Conto.zMaiuscolo = true
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = false
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = false
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = "Select * from ZConti where cfp='P' and ContoRiepCF='P'"
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto.zTrePt = true
        '
        'Perc
        '
        Me.Perc.BackColor = System.Drawing.Color.Transparent
        Me.Perc.Location = New System.Drawing.Point(17, 208)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(198, 23)
        Me.Perc.TabIndex = 70
        Me.Perc.Value = ""
        Me.Perc.zAllineaDx = false
        Me.Perc.zCaption = "Percentuale ritenuta"
        Me.Perc.zColoreBlu = false
        Me.Perc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Perc.zLunLabel = 140
        Me.Perc.zMaiuscolo = false
        Me.Perc.zMaxDecimali = -1
        Me.Perc.zMaxLength = 32767
        Me.Perc.zMultiLine = false
        Me.Perc.zNomeCampoField = Nothing
        Me.Perc.zNumDecimali = 2
        Me.Perc.zPriorita = 0
        Me.Perc.zRsData = "TaInte"
        Me.Perc.zTipo = GetType(String)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(14, 93)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(441, 23)
        Me.Descrizione.TabIndex = 68
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = false
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = false
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Descrizione.zLunLabel = 140
        Me.Descrizione.zMaiuscolo = false
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = false
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(615, 64)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(40, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = false
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = false
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = false
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = false
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(14, 64)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(198, 23)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = false
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = false
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Cod.zLunLabel = 140
        Me.Cod.zMaiuscolo = true
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = false
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(675, 487)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = false
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(671, 464)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = true
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = true
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(4, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(663, 434)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1})
        Me.TabControlInserimentoDati.zTred = false
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Enasarco)
        Me.TabDati1.Controls.Add(Me.Frame2)
        Me.TabDati1.Controls.Add(Me.SplitPay)
        Me.TabDati1.Controls.Add(Me.Label2)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.DescrPerFat)
        Me.TabDati1.Controls.Add(Me.PercImp)
        Me.TabDati1.Controls.Add(Me.Label1)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.CausaleArt)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.Conto)
        Me.TabDati1.Controls.Add(Me.Perc)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(659, 411)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = true
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = true
        '
        'Enasarco
        '
        Me.Enasarco.AllowDrop = true
        Me.Enasarco.BackColor = System.Drawing.Color.Transparent
        Me.Enasarco.Location = New System.Drawing.Point(230, 63)
        Me.Enasarco.Name = "Enasarco"
        Me.Enasarco.Size = New System.Drawing.Size(371, 24)
        Me.Enasarco.TabIndex = 108
        Me.Enasarco.Value = ""
        Me.Enasarco.zAllineaDx = false
        Me.Enasarco.zCaption = "Enasarco"
        Me.Enasarco.zColoreBlu = false
        Me.Enasarco.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Enasarco.zLunLabel = 130
        Me.Enasarco.zMaiuscolo = false
        Me.Enasarco.zMaxDecimali = -1
        Me.Enasarco.zMaxLength = 32767
        Me.Enasarco.zMultiLine = false
        Me.Enasarco.zNomeCampoField = Nothing
        Me.Enasarco.zNumDecimali = 0
        Me.Enasarco.zPriorita = 0
        Me.Enasarco.zRsData = "TaInte"
        Me.Enasarco.zTipo = GetType(Boolean)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame2.Controls.Add(Me.TipoRitenuta)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.CausalePagamento)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.Location = New System.Drawing.Point(17, 308)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(559, 85)
        Me.Frame2.TabIndex = 107
        Me.Frame2.zCaption = "Dati per fatture elettroniche emesse"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = false
        '
        'TipoRitenuta
        '
        Me.TipoRitenuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.TipoRitenuta.Location = New System.Drawing.Point(9, 17)
        Me.TipoRitenuta.Name = "TipoRitenuta"
        Me.TipoRitenuta.Size = New System.Drawing.Size(537, 23)
        Me.TipoRitenuta.TabIndex = 112
        Me.TipoRitenuta.Value = ""
        Me.TipoRitenuta.zAllineaDx = false
        Me.TipoRitenuta.zCaption = "Tipo Ritenuta"
        Me.TipoRitenuta.zColoreBlu = false
        Me.TipoRitenuta.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoRitenuta.zEsceAncheSeNonEsiste = false
        Me.TipoRitenuta.zEventoBinocolo = false
        Me.TipoRitenuta.zINIfile = ""
        Me.TipoRitenuta.zLunCod = 40
        Me.TipoRitenuta.zLunLabel = 90
        Me.TipoRitenuta.zMaiuscolo = true
        Me.TipoRitenuta.zMaxLength = 32767
        Me.TipoRitenuta.zNomeCampoDescr = "Descrizione"
        Me.TipoRitenuta.zNomeCampoDescr1 = ""
        Me.TipoRitenuta.zNomeCampoField = ""
        Me.TipoRitenuta.zNomeCampoIngresso = "cod"
        Me.TipoRitenuta.zObbligatorio = false
        Me.TipoRitenuta.zOrderBy = "cod"
        Me.TipoRitenuta.zOrdineDescrescente = false
        Me.TipoRitenuta.zPriorita = 0
        Me.TipoRitenuta.zRecordSource = "Select * from PA_TipoRitenuta"
        Me.TipoRitenuta.zRsData = "TaInte"
        Me.TipoRitenuta.zSt = Nothing
        Me.TipoRitenuta.zTipo = GetType(String)
        Me.TipoRitenuta.zTitolo = "Ricerca"
        Me.TipoRitenuta.zTrePt = false
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(181, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 18)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "decodifica come da modello CU"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        '
        'CausalePagamento
        '
        Me.CausalePagamento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.CausalePagamento.Location = New System.Drawing.Point(9, 47)
        Me.CausalePagamento.Name = "CausalePagamento"
        Me.CausalePagamento.Size = New System.Drawing.Size(166, 23)
        Me.CausalePagamento.TabIndex = 106
        Me.CausalePagamento.Value = ""
        Me.CausalePagamento.zAllineaDx = false
        Me.CausalePagamento.zCaption = "Causale Pagamento"
        Me.CausalePagamento.zColoreBlu = false
        Me.CausalePagamento.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CausalePagamento.zLunLabel = 140
        Me.CausalePagamento.zMaiuscolo = true
        Me.CausalePagamento.zMaxDecimali = -1
        Me.CausalePagamento.zMaxLength = 32767
        Me.CausalePagamento.zMultiLine = false
        Me.CausalePagamento.zNomeCampoField = Nothing
        Me.CausalePagamento.zNumDecimali = 2
        Me.CausalePagamento.zPriorita = 0
        Me.CausalePagamento.zRsData = "TaInte"
        Me.CausalePagamento.zTipo = GetType(String)
        '
        'SplitPay
        '
        Me.SplitPay.AllowDrop = true
        Me.SplitPay.BackColor = System.Drawing.Color.Transparent
        Me.SplitPay.Location = New System.Drawing.Point(231, 30)
        Me.SplitPay.Name = "SplitPay"
        Me.SplitPay.Size = New System.Drawing.Size(371, 35)
        Me.SplitPay.TabIndex = 104
        Me.SplitPay.Value = ""
        Me.SplitPay.zAllineaDx = false
        Me.SplitPay.zCaption = "Codice ritenuta speciale riservato alle fatture Pubblica Amministrazione soggett"& _ 
    "e allo SplitPayment"
        Me.SplitPay.zColoreBlu = false
        Me.SplitPay.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SplitPay.zLunLabel = 130
        Me.SplitPay.zMaiuscolo = false
        Me.SplitPay.zMaxDecimali = -1
        Me.SplitPay.zMaxLength = 32767
        Me.SplitPay.zMultiLine = false
        Me.SplitPay.zNomeCampoField = Nothing
        Me.SplitPay.zNumDecimali = 0
        Me.SplitPay.zPriorita = 0
        Me.SplitPay.zRsData = "TaInte"
        Me.SplitPay.zTipo = GetType(Boolean)
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label2.Location = New System.Drawing.Point(153, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(484, 39)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Minimo
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(14, 17)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 102
        Me.McHelp2.TabStop = false
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp2.zFileDaAprire = "zCodiciRitenute-McHelp.html#Dati"
        '
        'DescrPerFat
        '
        Me.DescrPerFat.BackColor = System.Drawing.Color.Transparent
        Me.DescrPerFat.Location = New System.Drawing.Point(14, 122)
        Me.DescrPerFat.Name = "DescrPerFat"
        Me.DescrPerFat.Size = New System.Drawing.Size(441, 42)
        Me.DescrPerFat.TabIndex = 101
        Me.DescrPerFat.Value = ""
        Me.DescrPerFat.zAllineaDx = false
        Me.DescrPerFat.zCaption = "Descrizione per fatture emesse"
        Me.DescrPerFat.zColoreBlu = false
        Me.DescrPerFat.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DescrPerFat.zLunLabel = 140
        Me.DescrPerFat.zMaiuscolo = false
        Me.DescrPerFat.zMaxDecimali = -1
        Me.DescrPerFat.zMaxLength = 32767
        Me.DescrPerFat.zMultiLine = false
        Me.DescrPerFat.zNomeCampoField = Nothing
        Me.DescrPerFat.zNumDecimali = 2
        Me.DescrPerFat.zPriorita = 0
        Me.DescrPerFat.zRsData = "TaInte"
        Me.DescrPerFat.zTipo = GetType(String)
        '
        'PercImp
        '
        Me.PercImp.BackColor = System.Drawing.Color.Transparent
        Me.PercImp.Location = New System.Drawing.Point(231, 208)
        Me.PercImp.Name = "PercImp"
        Me.PercImp.Size = New System.Drawing.Size(145, 23)
        Me.PercImp.TabIndex = 99
        Me.PercImp.Value = ""
        Me.PercImp.zAllineaDx = false
        Me.PercImp.zCaption = "calcolata su %"
        Me.PercImp.zColoreBlu = false
        Me.PercImp.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.PercImp.zLunLabel = 100
        Me.PercImp.zMaiuscolo = false
        Me.PercImp.zMaxDecimali = -1
        Me.PercImp.zMaxLength = 32767
        Me.PercImp.zMultiLine = false
        Me.PercImp.zNomeCampoField = Nothing
        Me.PercImp.zNumDecimali = 2
        Me.PercImp.zPriorita = 0
        Me.PercImp.zRsData = "TaInte"
        Me.PercImp.zTipo = GetType(String)
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label1.Location = New System.Drawing.Point(375, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 17)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "dell'imponibie"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(671, 464)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = true
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = true
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(27, 279)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(157, 25)
        Me.pStampa.TabIndex = 527
        Me.pStampa.Text = "stampa codici ritenute"
        Me.pStampa.UseVisualStyleBackColor = true
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(27, 22)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(389, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = false
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "zCodiciRitenute-McHelp.html"
        '
        'zCodiciRitenute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 490)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "zCodiciRitenute"
        Me.Text = "Tabella CODICI RITENUTE"
        Me.Frame1.ResumeLayout(false)
        Me.Frame1.PerformLayout
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabInserimentoDati.ResumeLayout(false)
        Me.TabInserimentoDati.PerformLayout
        Me.TabControlInserimentoDati.ResumeLayout(false)
        Me.TabDati1.ResumeLayout(false)
        Me.TabDati1.PerformLayout
        Me.Frame2.ResumeLayout(false)
        Me.TabNuovoApri.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Perc As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents PercImp As BrariZa.iDatiText
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents DescrPerFat As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents SplitPay As BrariZa.iDatiText
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents CausalePagamento As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Enasarco As BrariZa.iDatiText
    Friend WithEvents TipoRitenuta As BrariZa.Rt
End Class
