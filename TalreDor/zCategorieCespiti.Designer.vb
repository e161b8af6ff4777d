<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCategorieCespiti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCategorieCespiti))
        Me.Frame1 = New BrariZa.Frame()
        Me.ImportaCategorieCespiti = New BrariZa.Bottone(Me.components)
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.Perc1 = New BrariZa.iDatiText()
        Me.Perc = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame5 = New BrariZa.Frame()
        Me.PConfermaStCodiva = New BrariZa.Bottone(Me.components)
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.ImportaCategorieCespiti)
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(32, 88)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(503, 56)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'ImportaCategorieCespiti
        '
        Me.ImportaCategorieCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ImportaCategorieCespiti.ForeColor = System.Drawing.Color.Black
        Me.ImportaCategorieCespiti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportaCategorieCespiti.Location = New System.Drawing.Point(347, 16)
        Me.ImportaCategorieCespiti.Name = "ImportaCategorieCespiti"
        Me.ImportaCategorieCespiti.Size = New System.Drawing.Size(140, 34)
        Me.ImportaCategorieCespiti.TabIndex = 4
        Me.ImportaCategorieCespiti.Text = "Importa Categorie Cespiti da DittaEsempio"
        Me.ImportaCategorieCespiti.UseVisualStyleBackColor = True
        Me.ImportaCategorieCespiti.zTipo = BrariZa.Bottone.TipiBottone.Importa
        Me.ImportaCategorieCespiti.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(15, 16)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 2
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Ok
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(32, 180)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 79)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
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
        Me.PApri.Location = New System.Drawing.Point(15, 34)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 21
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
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
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 100
        Me.Rt1.zLunLabel = 50
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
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
        Me.Rt1.zTrePt = False
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(610, 373)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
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
        Me.PConferma.Location = New System.Drawing.Point(485, 373)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.PConferma.zTred = False
        '
        'Perc1
        '
        Me.Perc1.AllowDrop = True
        Me.Perc1.BackColor = System.Drawing.Color.Transparent
        Me.Perc1.Location = New System.Drawing.Point(21, 158)
        Me.Perc1.Name = "Perc1"
        Me.Perc1.Size = New System.Drawing.Size(215, 23)
        Me.Perc1.TabIndex = 71
        Me.Perc1.Value = ""
        Me.Perc1.zAllineaDx = False
        Me.Perc1.zCaption = "% ammort.  primo anno"
        Me.Perc1.zColoreBlu = False
        Me.Perc1.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.Perc1.zLunLabel = 160
        Me.Perc1.zMaiuscolo = False
        Me.Perc1.zMaxDecimali = -1
        Me.Perc1.zMaxLength = 32767
        Me.Perc1.zMultiLine = False
        Me.Perc1.zNomeCampoField = Nothing
        Me.Perc1.zNumDecimali = 2
        Me.Perc1.zPriorita = 0
        Me.Perc1.zRsData = "TaInte"
        Me.Perc1.zTipo = GetType(Decimal)
        '
        'Perc
        '
        Me.Perc.BackColor = System.Drawing.Color.Transparent
        Me.Perc.Location = New System.Drawing.Point(21, 129)
        Me.Perc.Name = "Perc"
        Me.Perc.Size = New System.Drawing.Size(215, 23)
        Me.Perc.TabIndex = 70
        Me.Perc.Value = ""
        Me.Perc.zAllineaDx = False
        Me.Perc.zCaption = "% ammort. ordinario"
        Me.Perc.zColoreBlu = False
        Me.Perc.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.Perc.zLunLabel = 160
        Me.Perc.zMaiuscolo = False
        Me.Perc.zMaxDecimali = -1
        Me.Perc.zMaxLength = 32767
        Me.Perc.zMultiLine = False
        Me.Perc.zNomeCampoField = Nothing
        Me.Perc.zNumDecimali = 2
        Me.Perc.zPriorita = 0
        Me.Perc.zRsData = "TaInte"
        Me.Perc.zTipo = GetType(String)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(21, 100)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(489, 23)
        Me.Descrizione.TabIndex = 68
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.Descrizione.zLunLabel = 160
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(608, 99)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Quattro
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
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(21, 71)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(261, 23)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.Cod.zLunLabel = 160
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(714, 435)
        Me.TabControl1.TabIndex = 4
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
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame5)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(710, 412)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(32, 288)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(168, 25)
        Me.pStampa.TabIndex = 523
        Me.pStampa.Text = "stampa categorie cespiti"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(32, 29)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(503, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.McHelp1.zFileDaAprire = "zCespiti-McHelp.html#CategorieCespiti"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.PConfermaStCodiva)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(379, 359)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(306, 41)
        Me.Frame5.TabIndex = 58
        Me.Frame5.Visible = False
        Me.Frame5.zCaption = "Stampa"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Black
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'PConfermaStCodiva
        '
        Me.PConfermaStCodiva.AutoSize = True
        Me.PConfermaStCodiva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaStCodiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaStCodiva.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaStCodiva.Image = CType(resources.GetObject("PConfermaStCodiva.Image"), System.Drawing.Image)
        Me.PConfermaStCodiva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaStCodiva.Location = New System.Drawing.Point(15, 18)
        Me.PConfermaStCodiva.Name = "PConfermaStCodiva"
        Me.PConfermaStCodiva.Size = New System.Drawing.Size(274, 33)
        Me.PConfermaStCodiva.TabIndex = 65
        Me.PConfermaStCodiva.Text = "Stampa elenco categorie cespiti"
        Me.PConfermaStCodiva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaStCodiva.UseVisualStyleBackColor = True
        Me.PConfermaStCodiva.zTipo = BrariZa.Bottone.TipiBottone.StampaExcel
        Me.PConfermaStCodiva.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(710, 412)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(7, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(700, 384)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.Perc1)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Controls.Add(Me.Perc)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(696, 361)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(3, 13)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 107
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Quattro
        Me.McHelp2.zFileDaAprire = "zCodiciIva-McHelp.html#Dati"
        '
        'zCategorieCespiti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 435)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zCategorieCespiti"
        Me.Text = "Tabella CATEGORIE CESPITI"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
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
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Perc1 As BrariZa.iDatiText
    Friend WithEvents Perc As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConfermaStCodiva As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents ImportaCategorieCespiti As BrariZa.Bottone
    Friend WithEvents pStampa As System.Windows.Forms.Button
End Class
