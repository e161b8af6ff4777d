<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCodiciCee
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
        Dim iDatiText1 As BrariZa.iDatiText
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCodiciCee))
        Me.Frame1 = New BrariZa.Frame()
        Me.ImportaCee = New BrariZa.Bottone(Me.components)
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.Frame4 = New BrariZa.Frame()
        Me.FrameRigaX = New BrariZa.Frame()
        Me.Conto = New BrariZa.Rt()
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.GrigliaConti = New BrariZa.GrigliaX()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.CodXbrl = New BrariZa.iDatiText()
        Me.PredispDaNoi = New BrariZa.iDatiText()
        Me.Frame2 = New BrariZa.Frame()
        Me.SpazioPrima = New BrariZa.iDatiText()
        Me.Somma = New BrariZa.iDatiText()
        Me.TiraRigaPrima = New BrariZa.iDatiText()
        Me.InvertiSegno = New BrariZa.iDatiText()
        Me.TiraRigaDopo = New BrariZa.iDatiText()
        Me.Importo = New BrariZa.iDatiText()
        Me.NuovaSezione = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.DA = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        iDatiText1 = New BrariZa.iDatiText()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.SuspendLayout()
        '
        'iDatiText1
        '
        iDatiText1.BackColor = System.Drawing.Color.Transparent
        iDatiText1.Location = New System.Drawing.Point(56, 323)
        iDatiText1.Name = "ImportoPrec"
        iDatiText1.Size = New System.Drawing.Size(123, 23)
        iDatiText1.TabIndex = 116
        iDatiText1.Value = ""
        iDatiText1.zAllineaDx = False
        iDatiText1.zCaption = "ImportoPrec"
        iDatiText1.zColoreBlu = False
        iDatiText1.zDimensione = BrariZa.Varie.Dimensioni.Standard
        iDatiText1.zLunLabel = 65
        iDatiText1.zMaiuscolo = True
        iDatiText1.zMaxDecimali = -1
        iDatiText1.zMaxLength = 32767
        iDatiText1.zMultiLine = False
        iDatiText1.zNomeCampoField = ""
        iDatiText1.zNumDecimali = 0
        iDatiText1.zPriorita = CType(0, Short)
        iDatiText1.zRsData = "TaInte"
        iDatiText1.zTipo = GetType(String)
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.ImportaCee)
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(32, 88)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(633, 56)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'ImportaCee
        '
        Me.ImportaCee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.ImportaCee.ForeColor = System.Drawing.Color.Black
        Me.ImportaCee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportaCee.Location = New System.Drawing.Point(443, 15)
        Me.ImportaCee.Name = "ImportaCee"
        Me.ImportaCee.Size = New System.Drawing.Size(174, 34)
        Me.ImportaCee.TabIndex = 3
        Me.ImportaCee.Text = "Importa codifica riclassificazione da DittaEsempio"
        Me.ImportaCee.UseVisualStyleBackColor = True
        Me.ImportaCee.zTipo = BrariZa.Bottone.TipiBottone.x
        Me.ImportaCee.zTred = False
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
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(32, 152)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(633, 352)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.FrameRigaX)
        Me.Frame4.Controls.Add(Me.PNuovaRigaX)
        Me.Frame4.Controls.Add(Me.GrigliaConti)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(90, 103)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(515, 229)
        Me.Frame4.TabIndex = 204
        Me.Frame4.zCaption = "Collegamenti con piano dei conti"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'FrameRigaX
        '
        Me.FrameRigaX.Controls.Add(Me.Conto)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(4, 183)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(500, 42)
        Me.FrameRigaX.TabIndex = 203
        Me.FrameRigaX.zCaption = "collego conto"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(3, 11)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(363, 23)
        Me.Conto.TabIndex = 228
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Conto.zEventoBinocolo = True
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 35
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = CType(1, Short)
        Me.Conto.zRecordSource = "Select * from zConti where cfp='P' and ContoRiepCF='P'"
        Me.Conto.zRsData = ""
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto.zTrePt = True
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Black
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(438, 9)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(51, 25)
        Me.pEliminaRigaX.TabIndex = 227
        Me.pEliminaRigaX.Text = "Elimina"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.x
        Me.pEliminaRigaX.zTred = False
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Black
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(372, 9)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(60, 25)
        Me.PConfermaRigaX.TabIndex = 226
        Me.PConfermaRigaX.Text = "Conferma"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.x
        Me.PConfermaRigaX.zTred = False
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Black
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(19, 187)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(88, 27)
        Me.PNuovaRigaX.TabIndex = 201
        Me.PNuovaRigaX.Text = "Collego conto"
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.x
        Me.PNuovaRigaX.zTred = False
        '
        'GrigliaConti
        '
        Me.GrigliaConti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaConti.Location = New System.Drawing.Point(7, 14)
        Me.GrigliaConti.Name = "GrigliaConti"
        Me.GrigliaConti.Size = New System.Drawing.Size(308, 162)
        Me.GrigliaConti.TabIndex = 108
        Me.GrigliaConti.zAbilitaFiltra = False
        Me.GrigliaConti.zAdattaColonneAlTitolo = False
        Me.GrigliaConti.zAlternateColor = True
        Me.GrigliaConti.zCaption = ""
        Me.GrigliaConti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaConti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaConti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaConti.zNomeCampoIngresso = "cod"
        Me.GrigliaConti.ZOrderBy = "cod"
        Me.GrigliaConti.zOrdineDescrescente = False
        Me.GrigliaConti.ZRecordSource = Nothing
        Me.GrigliaConti.zSpessoreBordo = 1
        Me.GrigliaConti.ZTabTemp = ""
        Me.GrigliaConti.zTred = False
        Me.GrigliaConti.zValoreIniziale = Nothing
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 49)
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
        Me.Rt1.Location = New System.Drawing.Point(15, 14)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(602, 28)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Rt1.zEventoBinocolo = True
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 120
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
        Me.Rt1.zPriorita = CType(0, Short)
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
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
        Me.PElimina.Location = New System.Drawing.Point(589, 499)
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
        Me.PConferma.Location = New System.Drawing.Point(475, 499)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConferma.zTred = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(714, 562)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(710, 539)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(3, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(700, 535)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(iDatiText1)
        Me.TabDati1.Controls.Add(Me.CodXbrl)
        Me.TabDati1.Controls.Add(Me.PredispDaNoi)
        Me.TabDati1.Controls.Add(Me.Frame2)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Importo)
        Me.TabDati1.Controls.Add(Me.DA)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Controls.Add(Me.Descrizione)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(696, 461)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'CodXbrl
        '
        Me.CodXbrl.BackColor = System.Drawing.Color.Transparent
        Me.CodXbrl.Location = New System.Drawing.Point(56, 90)
        Me.CodXbrl.Name = "CodXbrl"
        Me.CodXbrl.Size = New System.Drawing.Size(199, 23)
        Me.CodXbrl.TabIndex = 119
        Me.CodXbrl.Value = ""
        Me.CodXbrl.zAllineaDx = False
        Me.CodXbrl.zCaption = "CodXbrl"
        Me.CodXbrl.zColoreBlu = False
        Me.CodXbrl.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CodXbrl.zLunLabel = 110
        Me.CodXbrl.zMaiuscolo = False
        Me.CodXbrl.zMaxDecimali = -1
        Me.CodXbrl.zMaxLength = 32767
        Me.CodXbrl.zMultiLine = False
        Me.CodXbrl.zNomeCampoField = ""
        Me.CodXbrl.zNumDecimali = 0
        Me.CodXbrl.zPriorita = CType(0, Short)
        Me.CodXbrl.zRsData = "TaInte"
        Me.CodXbrl.zTipo = GetType(String)
        '
        'PredispDaNoi
        '
        Me.PredispDaNoi.BackColor = System.Drawing.Color.Transparent
        Me.PredispDaNoi.Location = New System.Drawing.Point(482, 61)
        Me.PredispDaNoi.Name = "PredispDaNoi"
        Me.PredispDaNoi.Size = New System.Drawing.Size(146, 31)
        Me.PredispDaNoi.TabIndex = 118
        Me.PredispDaNoi.Value = ""
        Me.PredispDaNoi.zAllineaDx = False
        Me.PredispDaNoi.zCaption = "si tratta di una codice predefinito nel programma"
        Me.PredispDaNoi.zColoreBlu = False
        Me.PredispDaNoi.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.PredispDaNoi.zLunLabel = 100
        Me.PredispDaNoi.zMaiuscolo = False
        Me.PredispDaNoi.zMaxDecimali = -1
        Me.PredispDaNoi.zMaxLength = 32767
        Me.PredispDaNoi.zMultiLine = False
        Me.PredispDaNoi.zNomeCampoField = ""
        Me.PredispDaNoi.zNumDecimali = 0
        Me.PredispDaNoi.zPriorita = CType(0, Short)
        Me.PredispDaNoi.zRsData = "TaInte"
        Me.PredispDaNoi.zTipo = GetType(Boolean)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.SpazioPrima)
        Me.Frame2.Controls.Add(Me.Somma)
        Me.Frame2.Controls.Add(Me.TiraRigaPrima)
        Me.Frame2.Controls.Add(Me.InvertiSegno)
        Me.Frame2.Controls.Add(Me.TiraRigaDopo)
        Me.Frame2.Controls.Add(Me.NuovaSezione)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(56, 240)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(587, 47)
        Me.Frame2.TabIndex = 117
        Me.Frame2.zCaption = "dati predefiniti"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'SpazioPrima
        '
        Me.SpazioPrima.BackColor = System.Drawing.Color.Transparent
        Me.SpazioPrima.Location = New System.Drawing.Point(188, 17)
        Me.SpazioPrima.Name = "SpazioPrima"
        Me.SpazioPrima.Size = New System.Drawing.Size(97, 20)
        Me.SpazioPrima.TabIndex = 112
        Me.SpazioPrima.Value = ""
        Me.SpazioPrima.zAllineaDx = False
        Me.SpazioPrima.zCaption = "spazio prima"
        Me.SpazioPrima.zColoreBlu = False
        Me.SpazioPrima.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.SpazioPrima.zLunLabel = 62
        Me.SpazioPrima.zMaiuscolo = True
        Me.SpazioPrima.zMaxDecimali = -1
        Me.SpazioPrima.zMaxLength = 32767
        Me.SpazioPrima.zMultiLine = False
        Me.SpazioPrima.zNomeCampoField = ""
        Me.SpazioPrima.zNumDecimali = 0
        Me.SpazioPrima.zPriorita = CType(0, Short)
        Me.SpazioPrima.zRsData = "TaInte"
        Me.SpazioPrima.zTipo = GetType(String)
        '
        'Somma
        '
        Me.Somma.BackColor = System.Drawing.Color.Transparent
        Me.Somma.Location = New System.Drawing.Point(477, 17)
        Me.Somma.Name = "Somma"
        Me.Somma.Size = New System.Drawing.Size(132, 26)
        Me.Somma.TabIndex = 109
        Me.Somma.Value = ""
        Me.Somma.Visible = False
        Me.Somma.zAllineaDx = False
        Me.Somma.zCaption = "somma"
        Me.Somma.zColoreBlu = False
        Me.Somma.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Somma.zLunLabel = 40
        Me.Somma.zMaiuscolo = False
        Me.Somma.zMaxDecimali = -1
        Me.Somma.zMaxLength = 32767
        Me.Somma.zMultiLine = True
        Me.Somma.zNomeCampoField = Nothing
        Me.Somma.zNumDecimali = 2
        Me.Somma.zPriorita = CType(0, Short)
        Me.Somma.zRsData = "TaInte"
        Me.Somma.zTipo = GetType(String)
        '
        'TiraRigaPrima
        '
        Me.TiraRigaPrima.BackColor = System.Drawing.Color.Transparent
        Me.TiraRigaPrima.Location = New System.Drawing.Point(301, 14)
        Me.TiraRigaPrima.Name = "TiraRigaPrima"
        Me.TiraRigaPrima.Size = New System.Drawing.Size(79, 23)
        Me.TiraRigaPrima.TabIndex = 110
        Me.TiraRigaPrima.Value = ""
        Me.TiraRigaPrima.zAllineaDx = False
        Me.TiraRigaPrima.zCaption = "tira riga prima"
        Me.TiraRigaPrima.zColoreBlu = False
        Me.TiraRigaPrima.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.TiraRigaPrima.zLunLabel = 100
        Me.TiraRigaPrima.zMaiuscolo = False
        Me.TiraRigaPrima.zMaxDecimali = -1
        Me.TiraRigaPrima.zMaxLength = 32767
        Me.TiraRigaPrima.zMultiLine = False
        Me.TiraRigaPrima.zNomeCampoField = ""
        Me.TiraRigaPrima.zNumDecimali = 0
        Me.TiraRigaPrima.zPriorita = CType(0, Short)
        Me.TiraRigaPrima.zRsData = "TaInte"
        Me.TiraRigaPrima.zTipo = GetType(Boolean)
        '
        'InvertiSegno
        '
        Me.InvertiSegno.BackColor = System.Drawing.Color.Transparent
        Me.InvertiSegno.Location = New System.Drawing.Point(14, 14)
        Me.InvertiSegno.Name = "InvertiSegno"
        Me.InvertiSegno.Size = New System.Drawing.Size(77, 23)
        Me.InvertiSegno.TabIndex = 115
        Me.InvertiSegno.Value = ""
        Me.InvertiSegno.zAllineaDx = False
        Me.InvertiSegno.zCaption = "inverti segno"
        Me.InvertiSegno.zColoreBlu = False
        Me.InvertiSegno.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.InvertiSegno.zLunLabel = 100
        Me.InvertiSegno.zMaiuscolo = False
        Me.InvertiSegno.zMaxDecimali = -1
        Me.InvertiSegno.zMaxLength = 32767
        Me.InvertiSegno.zMultiLine = False
        Me.InvertiSegno.zNomeCampoField = ""
        Me.InvertiSegno.zNumDecimali = 0
        Me.InvertiSegno.zPriorita = CType(0, Short)
        Me.InvertiSegno.zRsData = "TaInte"
        Me.InvertiSegno.zTipo = GetType(Boolean)
        '
        'TiraRigaDopo
        '
        Me.TiraRigaDopo.BackColor = System.Drawing.Color.Transparent
        Me.TiraRigaDopo.Location = New System.Drawing.Point(386, 14)
        Me.TiraRigaDopo.Name = "TiraRigaDopo"
        Me.TiraRigaDopo.Size = New System.Drawing.Size(92, 23)
        Me.TiraRigaDopo.TabIndex = 111
        Me.TiraRigaDopo.Value = ""
        Me.TiraRigaDopo.zAllineaDx = False
        Me.TiraRigaDopo.zCaption = "tira riga dopo"
        Me.TiraRigaDopo.zColoreBlu = False
        Me.TiraRigaDopo.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.TiraRigaDopo.zLunLabel = 100
        Me.TiraRigaDopo.zMaiuscolo = False
        Me.TiraRigaDopo.zMaxDecimali = -1
        Me.TiraRigaDopo.zMaxLength = 32767
        Me.TiraRigaDopo.zMultiLine = False
        Me.TiraRigaDopo.zNomeCampoField = ""
        Me.TiraRigaDopo.zNumDecimali = 0
        Me.TiraRigaDopo.zPriorita = CType(0, Short)
        Me.TiraRigaDopo.zRsData = "TaInte"
        Me.TiraRigaDopo.zTipo = GetType(Boolean)
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Location = New System.Drawing.Point(56, 294)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(123, 23)
        Me.Importo.TabIndex = 108
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Importo.zLunLabel = 65
        Me.Importo.zMaiuscolo = True
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = ""
        Me.Importo.zNumDecimali = 0
        Me.Importo.zPriorita = CType(0, Short)
        Me.Importo.zRsData = "TaInte"
        Me.Importo.zTipo = GetType(String)
        '
        'NuovaSezione
        '
        Me.NuovaSezione.BackColor = System.Drawing.Color.Transparent
        Me.NuovaSezione.Location = New System.Drawing.Point(97, 14)
        Me.NuovaSezione.Name = "NuovaSezione"
        Me.NuovaSezione.Size = New System.Drawing.Size(109, 23)
        Me.NuovaSezione.TabIndex = 113
        Me.NuovaSezione.Value = ""
        Me.NuovaSezione.zAllineaDx = False
        Me.NuovaSezione.zCaption = "nuova sezione"
        Me.NuovaSezione.zColoreBlu = False
        Me.NuovaSezione.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.NuovaSezione.zLunLabel = 100
        Me.NuovaSezione.zMaiuscolo = False
        Me.NuovaSezione.zMaxDecimali = -1
        Me.NuovaSezione.zMaxLength = 32767
        Me.NuovaSezione.zMultiLine = False
        Me.NuovaSezione.zNomeCampoField = ""
        Me.NuovaSezione.zNumDecimali = 0
        Me.NuovaSezione.zPriorita = CType(0, Short)
        Me.NuovaSezione.zRsData = "TaInte"
        Me.NuovaSezione.zTipo = GetType(Boolean)
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(10, 4)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 107
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp2.zFileDaAprire = "zCee-McHelp.html#Dati"
        '
        'DA
        '
        Me.DA.BackColor = System.Drawing.Color.Transparent
        Me.DA.Location = New System.Drawing.Point(56, 193)
        Me.DA.Name = "DA"
        Me.DA.Size = New System.Drawing.Size(139, 40)
        Me.DA.TabIndex = 114
        Me.DA.Value = ""
        Me.DA.zAllineaDx = False
        Me.DA.zCaption = "D=dare A=avere DA=entrambi"
        Me.DA.zColoreBlu = False
        Me.DA.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DA.zLunLabel = 110
        Me.DA.zMaiuscolo = True
        Me.DA.zMaxDecimali = -1
        Me.DA.zMaxLength = 32767
        Me.DA.zMultiLine = False
        Me.DA.zNomeCampoField = ""
        Me.DA.zNumDecimali = 0
        Me.DA.zPriorita = CType(0, Short)
        Me.DA.zRsData = "TaInte"
        Me.DA.zTipo = GetType(String)
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(56, 65)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(266, 23)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Cod.zLunLabel = 110
        Me.Cod.zMaiuscolo = False
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = CType(0, Short)
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(396, 65)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 23)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = CType(0, Short)
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(56, 119)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(423, 68)
        Me.Descrizione.TabIndex = 68
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Descrizione.zLunLabel = 110
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = CType(0, Short)
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(710, 539)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/apri"
        Me.TabNuovoApri.zVisible = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(32, 15)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(497, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "zCee-McHelp.html"
        '
        'zCodiciCee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zCodiciCee"
        Me.Text = "Codici riclassificazione per bilancio e collegamenti con piano dei conti"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.FrameRigaX.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabControlInserimentoDati.PerformLayout()
        Me.TabDati1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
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
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents PNuovaRigaX As BrariZa.Bottone
    Friend WithEvents FrameRigaX As BrariZa.Frame
    Friend WithEvents pEliminaRigaX As BrariZa.Bottone
    Friend WithEvents PConfermaRigaX As BrariZa.Bottone
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents Somma As BrariZa.iDatiText
    Friend WithEvents TiraRigaDopo As BrariZa.iDatiText
    Friend WithEvents TiraRigaPrima As BrariZa.iDatiText
    Friend WithEvents SpazioPrima As BrariZa.iDatiText
    Friend WithEvents NuovaSezione As BrariZa.iDatiText
    Friend WithEvents DA As BrariZa.iDatiText
    Friend WithEvents InvertiSegno As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents GrigliaConti As BrariZa.GrigliaX
    Friend WithEvents PredispDaNoi As BrariZa.iDatiText
    Friend WithEvents ImportaCee As BrariZa.Bottone
    Friend WithEvents CodXbrl As BrariZa.iDatiText
End Class
