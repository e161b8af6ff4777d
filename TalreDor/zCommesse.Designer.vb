<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCommesse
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCommesse))
    Me.Conto = New BrariZa.Rt()
    Me.CFP = New BrariZa.RtCombo()
    Me.Descrizione = New BrariZa.iDatiText()
    Me.Cod = New BrariZa.iDatiText()
    Me.TabControl1 = New BrariZa.McTab()
    Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
    Me.InfoLicN1 = New BrariZa.InfoLicN()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.btnVisualizza = New System.Windows.Forms.Button()
    Me.McHelp1 = New BrariZa.McHelp()
    Me.Frame1 = New BrariZa.Frame()
    Me.PNuovo = New BrariZa.Bottone(Me.components)
    Me.Frame3 = New BrariZa.Frame()
    Me.PApri = New BrariZa.Bottone(Me.components)
    Me.Rt1 = New BrariZa.Rt()
    Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
    Me.PConferma = New BrariZa.Bottone(Me.components)
    Me.PElimina = New BrariZa.Bottone(Me.components)
    Me.TabControlInserimentoDati = New BrariZa.McTab()
    Me.TabDati1 = New BrariZa.McTabPage(Me.components)
    Me.Fisso = New BrariZa.iDatiText()
    Me.McHelp2 = New BrariZa.McHelp()
    Me.TabDati2 = New BrariZa.McTabPage(Me.components)
    Me.TabControl1.SuspendLayout
    Me.TabNuovoApri.SuspendLayout
    Me.Frame1.SuspendLayout
    Me.Frame3.SuspendLayout
    Me.TabInserimentoDati.SuspendLayout
    Me.TabControlInserimentoDati.SuspendLayout
    Me.TabDati1.SuspendLayout
    Me.SuspendLayout
    '
    'Conto
    '
    Me.Conto.BackColor = System.Drawing.Color.Transparent
    Me.Conto.Location = New System.Drawing.Point(139, 159)
    Me.Conto.Name = "Conto"
    Me.Conto.Size = New System.Drawing.Size(391, 23)
    Me.Conto.TabIndex = 222
    Me.Conto.Value = ""
    Me.Conto.zAllineaDx = false
    Me.Conto.zCaption = "Conto"
    Me.Conto.zColoreBlu = false
    Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.Conto.zEsceAncheSeNonEsiste = false
    Me.Conto.zEventoBinocolo = false
    Me.Conto.zINIfile = ""
    Me.Conto.zLunCod = 75
    Me.Conto.zLunLabel = 0
    Me.Conto.zMaiuscolo = true
    Me.Conto.zMaxLength = 32767
    Me.Conto.zNomeCampoDescr = "Descrizione1"
    Me.Conto.zNomeCampoDescr1 = ""
    Me.Conto.zNomeCampoField = "conto"
    Me.Conto.zNomeCampoIngresso = "cod"
    Me.Conto.zObbligatorio = false
    Me.Conto.zOrderBy = "cod"
    Me.Conto.zOrdineDescrescente = false
    Me.Conto.zPriorita = 0
    Me.Conto.zRecordSource = ""
    Me.Conto.zRsData = "Tainte"
    Me.Conto.zSt = Nothing
    Me.Conto.zTipo = GetType(String)
    Me.Conto.zTitolo = "Inrerrogazione conti"
    Me.Conto.zToolTipDescrizione = Nothing
    Me.Conto.zTrePt = false
    '
    'CFP
    '
    Me.CFP.BackColor = System.Drawing.Color.Transparent
    Me.CFP.Location = New System.Drawing.Point(18, 156)
    Me.CFP.Name = "CFP"
    Me.CFP.Size = New System.Drawing.Size(115, 26)
    Me.CFP.TabIndex = 221
    Me.CFP.Value = ""
    Me.CFP.zAllineaDx = false
    Me.CFP.zCaption = "Cliente"
    Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.CFP.zLunLabel = 91
    Me.CFP.zNomeCampoField = "CFP"
    Me.CFP.zPriorita = 5
    Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
    Me.CFP.zRsData = "TaInte"
    Me.CFP.zT1Invisible = true
    '
    'Descrizione
    '
    Me.Descrizione.BackColor = System.Drawing.Color.Transparent
    Me.Descrizione.Location = New System.Drawing.Point(18, 99)
    Me.Descrizione.Name = "Descrizione"
    Me.Descrizione.Size = New System.Drawing.Size(457, 51)
    Me.Descrizione.TabIndex = 220
    Me.Descrizione.Value = ""
    Me.Descrizione.zAllineaDx = false
    Me.Descrizione.zCaption = "Descrizione"
    Me.Descrizione.zColoreBlu = false
    Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.Descrizione.zLunLabel = 120
    Me.Descrizione.zMaiuscolo = false
    Me.Descrizione.zMaxDecimali = -1
    Me.Descrizione.zMaxLength = 32767
    Me.Descrizione.zMultiLine = true
    Me.Descrizione.zNomeCampoField = Nothing
    Me.Descrizione.zNumDecimali = 2
    Me.Descrizione.zPriorita = 0
    Me.Descrizione.zRsData = "TaInte"
    Me.Descrizione.zTipo = GetType(String)
    Me.Descrizione.zToolTipDescrizione = Nothing
    '
    'Cod
    '
    Me.Cod.BackColor = System.Drawing.Color.Transparent
    Me.Cod.Location = New System.Drawing.Point(18, 70)
    Me.Cod.Name = "Cod"
    Me.Cod.Size = New System.Drawing.Size(227, 23)
    Me.Cod.TabIndex = 219
    Me.Cod.Value = ""
    Me.Cod.zAllineaDx = false
    Me.Cod.zCaption = "Codice"
    Me.Cod.zColoreBlu = false
    Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.Cod.zLunLabel = 120
    Me.Cod.zMaiuscolo = true
    Me.Cod.zMaxDecimali = -1
    Me.Cod.zMaxLength = 32767
    Me.Cod.zMultiLine = false
    Me.Cod.zNomeCampoField = ""
    Me.Cod.zNumDecimali = 0
    Me.Cod.zPriorita = 0
    Me.Cod.zRsData = "TaInte"
    Me.Cod.zTipo = GetType(String)
    Me.Cod.zToolTipDescrizione = Nothing
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
    Me.TabControl1.Controls.Add(Me.TabNuovoApri)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
    Me.TabControl1.Location = New System.Drawing.Point(12, 12)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.Size = New System.Drawing.Size(606, 454)
    Me.TabControl1.TabIndex = 223
    Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
    Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
    Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
    Me.TabControl1.zMaxHeightTab = 65
    Me.TabControl1.zMaxWidthTab = 10000
    Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
    Me.TabControl1.zTred = false
    '
    'TabNuovoApri
    '
    Me.TabNuovoApri.Controls.Add(Me.InfoLicN1)
    Me.TabNuovoApri.Controls.Add(Me.Button1)
    Me.TabNuovoApri.Controls.Add(Me.btnVisualizza)
    Me.TabNuovoApri.Controls.Add(Me.McHelp1)
    Me.TabNuovoApri.Controls.Add(Me.Frame1)
    Me.TabNuovoApri.Controls.Add(Me.Frame3)
    Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
    Me.TabNuovoApri.Name = "TabNuovoApri"
    Me.TabNuovoApri.Size = New System.Drawing.Size(602, 431)
    Me.TabNuovoApri.TabIndex = 0
    Me.TabNuovoApri.zEnabled = true
    Me.TabNuovoApri.zText = "Nuovo/apri"
    Me.TabNuovoApri.zVisible = true
    '
    'InfoLicN1
    '
    Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"),System.Drawing.Image)
    Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.InfoLicN1.Location = New System.Drawing.Point(170, 12)
    Me.InfoLicN1.Name = "InfoLicN1"
    Me.InfoLicN1.Size = New System.Drawing.Size(424, 57)
    Me.InfoLicN1.TabIndex = 534
    Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'Button1
    '
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Button1.ForeColor = System.Drawing.Color.Blue
    Me.Button1.Location = New System.Drawing.Point(29, 377)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(395, 25)
    Me.Button1.TabIndex = 530
    Me.Button1.Text = "Apri Analisi centri di costo, commesse, cantieri, reparti, ..."
    Me.Button1.UseVisualStyleBackColor=true
    '
    'btnVisualizza
    '
    Me.btnVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.btnVisualizza.ForeColor = System.Drawing.Color.Blue
    Me.btnVisualizza.Location = New System.Drawing.Point(29, 327)
    Me.btnVisualizza.Name = "btnVisualizza"
    Me.btnVisualizza.Size = New System.Drawing.Size(262, 25)
    Me.btnVisualizza.TabIndex = 529
    Me.btnVisualizza.Text = "Visualizza/stampa/esporta elenco"
    Me.btnVisualizza.UseVisualStyleBackColor=true
    '
    'McHelp1
    '
    Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
    Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.McHelp1.Location = New System.Drawing.Point(3, 12)
    Me.McHelp1.Name = "McHelp1"
    Me.McHelp1.Size = New System.Drawing.Size(161, 40)
    Me.McHelp1.TabIndex = 60
    Me.McHelp1.TabStop = false
    Me.McHelp1.zCaption = "clicca quì per istruzioni"
    Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.McHelp1.zFileDaAprire = "Commesse-McHelp.html"
    '
    'Frame1
    '
    Me.Frame1.Controls.Add(Me.PNuovo)
    Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame1.Location = New System.Drawing.Point(29, 123)
    Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(515, 64)
    Me.Frame1.TabIndex = 23
    Me.Frame1.zCaption = ""
    Me.Frame1.zColore = System.Drawing.Color.Transparent
    Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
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
    Me.PNuovo.Location = New System.Drawing.Point(15, 16)
    Me.PNuovo.Name = "PNuovo"
    Me.PNuovo.Size = New System.Drawing.Size(88, 33)
    Me.PNuovo.TabIndex = 2
    Me.PNuovo.Text = "Nuovo"
    Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PNuovo.UseVisualStyleBackColor = true
    Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.eNuovo
    Me.PNuovo.zTred = false
    '
    'Frame3
    '
    Me.Frame3.Controls.Add(Me.PApri)
    Me.Frame3.Controls.Add(Me.Rt1)
    Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame3.Location = New System.Drawing.Point(29, 208)
    Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(515, 96)
    Me.Frame3.TabIndex = 22
    Me.Frame3.zCaption = ""
    Me.Frame3.zColore = System.Drawing.Color.Transparent
    Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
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
    Me.PApri.Location = New System.Drawing.Point(15, 54)
    Me.PApri.Name = "PApri"
    Me.PApri.Size = New System.Drawing.Size(71, 33)
    Me.PApri.TabIndex = 21
    Me.PApri.Text = "Apri"
    Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PApri.UseVisualStyleBackColor = true
    Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.eApri
    Me.PApri.zTred = false
    '
    'Rt1
    '
    Me.Rt1.BackColor = System.Drawing.Color.Transparent
    Me.Rt1.Location = New System.Drawing.Point(15, 16)
    Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
    Me.Rt1.Name = "Rt1"
    Me.Rt1.Size = New System.Drawing.Size(461, 31)
    Me.Rt1.TabIndex = 0
    Me.Rt1.Value = ""
    Me.Rt1.zAllineaDx = false
    Me.Rt1.zCaption = "Codice"
    Me.Rt1.zColoreBlu = false
    Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.Rt1.zEsceAncheSeNonEsiste = false
    Me.Rt1.zEventoBinocolo = false
    Me.Rt1.zINIfile = ""
    Me.Rt1.zLunCod = 110
    Me.Rt1.zLunLabel = 60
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
    Me.Rt1.zToolTipDescrizione = Nothing
    Me.Rt1.zTrePt = false
    '
    'TabInserimentoDati
    '
    Me.TabInserimentoDati.Controls.Add(Me.PConferma)
    Me.TabInserimentoDati.Controls.Add(Me.PElimina)
    Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
    Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
    Me.TabInserimentoDati.Name = "TabInserimentoDati"
    Me.TabInserimentoDati.Size = New System.Drawing.Size(602, 431)
    Me.TabInserimentoDati.TabIndex = 1
    Me.TabInserimentoDati.zEnabled = true
    Me.TabInserimentoDati.zText = "TabInserimentoDati"
    Me.TabInserimentoDati.zVisible = true
    '
    'PConferma
    '
    Me.PConferma.AutoSize = true
    Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Bold)
    Me.PConferma.ForeColor = System.Drawing.Color.Blue
    Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"),System.Drawing.Image)
    Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PConferma.Location = New System.Drawing.Point(309, 389)
    Me.PConferma.Name = "PConferma"
    Me.PConferma.Size = New System.Drawing.Size(86, 33)
    Me.PConferma.TabIndex = 3
    Me.PConferma.Text = "Salva"
    Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PConferma.UseVisualStyleBackColor = true
    Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
    Me.PConferma.zTred = false
    '
    'PElimina
    '
    Me.PElimina.AutoSize = true
    Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!)
    Me.PElimina.ForeColor = System.Drawing.Color.Blue
    Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"),System.Drawing.Image)
    Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PElimina.Location = New System.Drawing.Point(414, 389)
    Me.PElimina.Name = "PElimina"
    Me.PElimina.Size = New System.Drawing.Size(90, 33)
    Me.PElimina.TabIndex = 4
    Me.PElimina.Text = "Elimina"
    Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PElimina.UseVisualStyleBackColor = true
    Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
    Me.PElimina.zTred = false
    '
    'TabControlInserimentoDati
    '
    Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
    Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
    Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
    Me.TabControlInserimentoDati.Location = New System.Drawing.Point(7, 4)
    Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
    Me.TabControlInserimentoDati.Size = New System.Drawing.Size(544, 397)
    Me.TabControlInserimentoDati.TabIndex = 0
    Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
    Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
    Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
    Me.TabControlInserimentoDati.zMaxHeightTab = 65
    Me.TabControlInserimentoDati.zMaxWidthTab = 10000
    Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
    Me.TabControlInserimentoDati.zTred = false
    '
    'TabDati1
    '
    Me.TabDati1.Controls.Add(Me.Fisso)
    Me.TabDati1.Controls.Add(Me.Conto)
    Me.TabDati1.Controls.Add(Me.McHelp2)
    Me.TabDati1.Controls.Add(Me.CFP)
    Me.TabDati1.Controls.Add(Me.Descrizione)
    Me.TabDati1.Controls.Add(Me.Cod)
    Me.TabDati1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TabDati1.Location = New System.Drawing.Point(2, 2)
    Me.TabDati1.Name = "TabDati1"
    Me.TabDati1.Size = New System.Drawing.Size(540, 374)
    Me.TabDati1.TabIndex = 0
    Me.TabDati1.zEnabled = true
    Me.TabDati1.zText = "dati anagrafici"
    Me.TabDati1.zVisible = true
    '
    'Fisso
    '
    Me.Fisso.BackColor = System.Drawing.Color.Transparent
    Me.Fisso.Location = New System.Drawing.Point(386, 70)
    Me.Fisso.Name = "Fisso"
    Me.Fisso.Size = New System.Drawing.Size(54, 23)
    Me.Fisso.TabIndex = 223
    Me.Fisso.Value = ""
    Me.Fisso.Visible = false
    Me.Fisso.zAllineaDx = false
    Me.Fisso.zCaption = "Fisso"
    Me.Fisso.zColoreBlu = false
    Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Medi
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
    Me.Fisso.zToolTipDescrizione = Nothing
    '
    'McHelp2
    '
    Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
    Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.McHelp2.Location = New System.Drawing.Point(3, 3)
    Me.McHelp2.Name = "McHelp2"
    Me.McHelp2.Size = New System.Drawing.Size(209, 40)
    Me.McHelp2.TabIndex = 113
    Me.McHelp2.TabStop = false
    Me.McHelp2.zCaption = "Clicca quì per istruzioni"
    Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medi
    Me.McHelp2.zFileDaAprire = "Commesse-McHelp.html"
    '
    'TabDati2
    '
    Me.TabDati2.Location = New System.Drawing.Point(2, 2)
    Me.TabDati2.Name = "TabDati2"
    Me.TabDati2.Size = New System.Drawing.Size(540, 374)
    Me.TabDati2.TabIndex = 1
    Me.TabDati2.zEnabled = true
    Me.TabDati2.zText = ""
    Me.TabDati2.zVisible = true
    '
    'zCommesse
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(625, 480)
    Me.Controls.Add(Me.TabControl1)
    Me.Name = "zCommesse"
    Me.Text = "Anagrafica centri di costo, commesse, cantieri, reparti,..."
    Me.TabControl1.ResumeLayout(false)
    Me.TabNuovoApri.ResumeLayout(false)
    Me.Frame1.ResumeLayout(false)
    Me.Frame1.PerformLayout
    Me.Frame3.ResumeLayout(false)
    Me.Frame3.PerformLayout
    Me.TabInserimentoDati.ResumeLayout(false)
    Me.TabInserimentoDati.PerformLayout
    Me.TabControlInserimentoDati.ResumeLayout(false)
    Me.TabDati1.ResumeLayout(false)
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents btnVisualizza As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
End Class
