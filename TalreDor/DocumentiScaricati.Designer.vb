<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentiScaricati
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo2")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo3")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo4")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo0", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo1", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentiScaricati))
        Me.DaData = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.TipoDocX = New BrariZa.Rt()
        Me.AnnoX = New BrariZa.Rt()
        Me.SoloDocumentiDaScaricare = New BrariZa.iDatiText()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.TV = New System.Windows.Forms.TreeView()
        Me.pConferma = New BrariZa.Bottone(Me.components)
        Me.AaData = New BrariZa.iDatiText()
        Me.Nprot = New BrariZa.Rt()
        Me.PanelFiltri = New System.Windows.Forms.Panel()
        Me.PanelSingolo = New System.Windows.Forms.Panel()
        Me.ArticoloX = New BrariZa.Rt()
        Me.OptSingolo = New System.Windows.Forms.RadioButton()
        Me.OptFiltri = New System.Windows.Forms.RadioButton()
        Me.LabelArticolo = New BrariZa.Label(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pTvStampa = New System.Windows.Forms.Button()
        Me.PanelFiltri.SuspendLayout()
        Me.PanelSingolo.SuspendLayout()
        Me.SuspendLayout()
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(3, 5)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(112, 22)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaData.zLunLabel = 55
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
        Me.McHelp1.Location = New System.Drawing.Point(13, 11)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(508, 20)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(274, 19)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(30, 18)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'TipoDocX
        '
        Me.TipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocX.Location = New System.Drawing.Point(154, 33)
        Me.TipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDocX.Name = "TipoDocX"
        Me.TipoDocX.Size = New System.Drawing.Size(471, 23)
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
        Me.TipoDocX.zTitolo = "Ricerca Tipi documento"
        Me.TipoDocX.zTrePt = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(42, 34)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(105, 23)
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
        Me.AnnoX.zLunLabel = 40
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
        'SoloDocumentiDaScaricare
        '
        Me.SoloDocumentiDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.SoloDocumentiDaScaricare.Location = New System.Drawing.Point(464, 163)
        Me.SoloDocumentiDaScaricare.Name = "SoloDocumentiDaScaricare"
        Me.SoloDocumentiDaScaricare.Size = New System.Drawing.Size(183, 20)
        Me.SoloDocumentiDaScaricare.TabIndex = 723
        Me.SoloDocumentiDaScaricare.Value = ""
        Me.SoloDocumentiDaScaricare.zAllineaDx = False
        Me.SoloDocumentiDaScaricare.zCaption = "Solo documenti (ordini o ddt) aperti"
        Me.SoloDocumentiDaScaricare.zColoreBlu = False
        Me.SoloDocumentiDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloDocumentiDaScaricare.zLunLabel = 100
        Me.SoloDocumentiDaScaricare.zMaiuscolo = False
        Me.SoloDocumentiDaScaricare.zMaxDecimali = -1
        Me.SoloDocumentiDaScaricare.zMaxLength = 32767
        Me.SoloDocumentiDaScaricare.zMultiLine = False
        Me.SoloDocumentiDaScaricare.zNomeCampoField = Nothing
        Me.SoloDocumentiDaScaricare.zNumDecimali = 2
        Me.SoloDocumentiDaScaricare.zPriorita = 0
        Me.SoloDocumentiDaScaricare.zRsData = ""
        Me.SoloDocumentiDaScaricare.zTipo = GetType(Boolean)
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(305, 26)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(301, 21)
        Me.AaConto.TabIndex = 726
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 50
        Me.AaConto.zLunLabel = 65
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
        Me.DaConto.Location = New System.Drawing.Point(305, 5)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(301, 21)
        Me.DaConto.TabIndex = 725
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 50
        Me.DaConto.zLunLabel = 65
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
        Me.CFP.Location = New System.Drawing.Point(120, 10)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(145, 32)
        Me.CFP.TabIndex = 724
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 55
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'TV
        '
        Me.TV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TV.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TV.Location = New System.Drawing.Point(11, 195)
        Me.TV.Name = "TV"
        TreeNode1.Name = "Nodo2"
        TreeNode1.Text = "Nodo2"
        TreeNode2.Name = "Nodo3"
        TreeNode2.Text = "Nodo3"
        TreeNode3.Name = "Nodo4"
        TreeNode3.Text = "Nodo4"
        TreeNode4.Name = "Nodo0"
        TreeNode4.Text = "Nodo0"
        TreeNode5.Name = "Nodo1"
        TreeNode5.Text = "Nodo1"
        Me.TV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.TV.ShowNodeToolTips = True
        Me.TV.Size = New System.Drawing.Size(789, 291)
        Me.TV.TabIndex = 734
        '
        'pConferma
        '
        Me.pConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma.ForeColor = System.Drawing.Color.Blue
        Me.pConferma.Image = CType(resources.GetObject("pConferma.Image"), System.Drawing.Image)
        Me.pConferma.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma.Location = New System.Drawing.Point(653, 155)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(129, 34)
        Me.pConferma.TabIndex = 735
        Me.pConferma.Text = "Conferma"
        Me.pConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma.UseVisualStyleBackColor = True
        Me.pConferma.zTipo = BrariZa.Bottone.TipiBottone.OK_Role
        Me.pConferma.zTred = False
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(3, 26)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(112, 20)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaData.zLunLabel = 55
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
        'Nprot
        '
        Me.Nprot.BackColor = System.Drawing.Color.Transparent
        Me.Nprot.Location = New System.Drawing.Point(4, 4)
        Me.Nprot.Margin = New System.Windows.Forms.Padding(4)
        Me.Nprot.Name = "Nprot"
        Me.Nprot.Size = New System.Drawing.Size(468, 23)
        Me.Nprot.TabIndex = 736
        Me.Nprot.Value = ""
        Me.Nprot.zAllineaDx = False
        Me.Nprot.zCaption = "N.prototocollo"
        Me.Nprot.zColoreBlu = False
        Me.Nprot.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Nprot.zEsceAncheSeNonEsiste = False
        Me.Nprot.zEventoBinocolo = False
        Me.Nprot.zINIfile = ""
        Me.Nprot.zLunCod = 70
        Me.Nprot.zLunLabel = 100
        Me.Nprot.zMaiuscolo = True
        Me.Nprot.zMaxLength = 32767
        Me.Nprot.zNomeCampoDescr = "Nome"
        Me.Nprot.zNomeCampoDescr1 = ""
        Me.Nprot.zNomeCampoField = ""
        Me.Nprot.zNomeCampoIngresso = "NProt"
        Me.Nprot.zObbligatorio = False
        Me.Nprot.zOrderBy = "nprot"
        Me.Nprot.zOrdineDescrescente = True
        Me.Nprot.zPriorita = 0
        Me.Nprot.zRecordSource = ""
        Me.Nprot.zRsData = ""
        Me.Nprot.zSt = Nothing
        Me.Nprot.zTipo = GetType(Short)
        Me.Nprot.zTitolo = ""
        Me.Nprot.zTrePt = False
        '
        'PanelFiltri
        '
        Me.PanelFiltri.Controls.Add(Me.AaData)
        Me.PanelFiltri.Controls.Add(Me.DaData)
        Me.PanelFiltri.Controls.Add(Me.CFP)
        Me.PanelFiltri.Controls.Add(Me.DaConto)
        Me.PanelFiltri.Controls.Add(Me.AaConto)
        Me.PanelFiltri.Controls.Add(Me.pTutti)
        Me.PanelFiltri.Location = New System.Drawing.Point(60, 107)
        Me.PanelFiltri.Name = "PanelFiltri"
        Me.PanelFiltri.Size = New System.Drawing.Size(618, 50)
        Me.PanelFiltri.TabIndex = 737
        '
        'PanelSingolo
        '
        Me.PanelSingolo.Controls.Add(Me.ArticoloX)
        Me.PanelSingolo.Controls.Add(Me.Nprot)
        Me.PanelSingolo.Location = New System.Drawing.Point(154, 63)
        Me.PanelSingolo.Name = "PanelSingolo"
        Me.PanelSingolo.Size = New System.Drawing.Size(608, 30)
        Me.PanelSingolo.TabIndex = 738
        '
        'ArticoloX
        '
        Me.ArticoloX.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloX.Location = New System.Drawing.Point(480, 8)
        Me.ArticoloX.Margin = New System.Windows.Forms.Padding(4)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(94, 18)
        Me.ArticoloX.TabIndex = 737
        Me.ArticoloX.Value = ""
        Me.ArticoloX.zAllineaDx = True
        Me.ArticoloX.zCaption = "n.reg."
        Me.ArticoloX.zColoreBlu = False
        Me.ArticoloX.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ArticoloX.zEsceAncheSeNonEsiste = False
        Me.ArticoloX.zEventoBinocolo = False
        Me.ArticoloX.zINIfile = ""
        Me.ArticoloX.zLunCod = 35
        Me.ArticoloX.zLunLabel = 30
        Me.ArticoloX.zMaiuscolo = True
        Me.ArticoloX.zMaxLength = 32767
        Me.ArticoloX.zNomeCampoDescr = "Nome"
        Me.ArticoloX.zNomeCampoDescr1 = ""
        Me.ArticoloX.zNomeCampoField = ""
        Me.ArticoloX.zNomeCampoIngresso = "nreg"
        Me.ArticoloX.zObbligatorio = False
        Me.ArticoloX.zOrderBy = "nreg"
        Me.ArticoloX.zOrdineDescrescente = True
        Me.ArticoloX.zPriorita = 0
        Me.ArticoloX.zRecordSource = ""
        Me.ArticoloX.zRsData = ""
        Me.ArticoloX.zSt = Nothing
        Me.ArticoloX.zTipo = GetType(Short)
        Me.ArticoloX.zTitolo = ""
        Me.ArticoloX.zTrePt = False
        '
        'OptSingolo
        '
        Me.OptSingolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSingolo.Location = New System.Drawing.Point(11, 63)
        Me.OptSingolo.Name = "OptSingolo"
        Me.OptSingolo.Size = New System.Drawing.Size(142, 28)
        Me.OptSingolo.TabIndex = 739
        Me.OptSingolo.TabStop = True
        Me.OptSingolo.Text = "Singolo documento"
        Me.OptSingolo.UseVisualStyleBackColor = True
        '
        'OptFiltri
        '
        Me.OptFiltri.Checked = True
        Me.OptFiltri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptFiltri.Location = New System.Drawing.Point(12, 114)
        Me.OptFiltri.Name = "OptFiltri"
        Me.OptFiltri.Size = New System.Drawing.Size(56, 21)
        Me.OptFiltri.TabIndex = 740
        Me.OptFiltri.TabStop = True
        Me.OptFiltri.Text = "Filtri"
        Me.OptFiltri.UseVisualStyleBackColor = True
        '
        'LabelArticolo
        '
        Me.LabelArticolo.AutoSize = True
        Me.LabelArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.LabelArticolo.ForeColor = System.Drawing.Color.Blue
        Me.LabelArticolo.Location = New System.Drawing.Point(226, 490)
        Me.LabelArticolo.Name = "LabelArticolo"
        Me.LabelArticolo.Size = New System.Drawing.Size(67, 13)
        Me.LabelArticolo.TabIndex = 742
        Me.LabelArticolo.Text = "LabelArticolo"
        Me.LabelArticolo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(11, 487)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(209, 19)
        Me.Button1.TabIndex = 743
        Me.Button1.Text = "per aprire la registrazione selezionata clicca qui"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pTvStampa
        '
        Me.pTvStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTvStampa.ForeColor = System.Drawing.Color.Blue
        Me.pTvStampa.Location = New System.Drawing.Point(727, 490)
        Me.pTvStampa.Name = "pTvStampa"
        Me.pTvStampa.Size = New System.Drawing.Size(73, 24)
        Me.pTvStampa.TabIndex = 744
        Me.pTvStampa.Text = "Stampa"
        Me.pTvStampa.UseVisualStyleBackColor = True
        '
        'DocumentiScaricati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 518)
        Me.Controls.Add(Me.pTvStampa)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LabelArticolo)
        Me.Controls.Add(Me.pConferma)
        Me.Controls.Add(Me.PanelFiltri)
        Me.Controls.Add(Me.SoloDocumentiDaScaricare)
        Me.Controls.Add(Me.TV)
        Me.Controls.Add(Me.OptFiltri)
        Me.Controls.Add(Me.OptSingolo)
        Me.Controls.Add(Me.PanelSingolo)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.TipoDocX)
        Me.Controls.Add(Me.McHelp1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "DocumentiScaricati"
        Me.Text = "Tracciatura Ordini > Ddt > Fatture"
        Me.TopMost = True
        Me.PanelFiltri.ResumeLayout(False)
        Me.PanelSingolo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents TipoDocX As BrariZa.Rt
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents SoloDocumentiDaScaricare As BrariZa.iDatiText
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents pConferma As BrariZa.Bottone
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents Nprot As BrariZa.Rt
    Friend WithEvents PanelFiltri As System.Windows.Forms.Panel
    Friend WithEvents PanelSingolo As System.Windows.Forms.Panel
    Friend WithEvents OptSingolo As System.Windows.Forms.RadioButton
    Friend WithEvents OptFiltri As System.Windows.Forms.RadioButton
    Friend WithEvents ArticoloX As BrariZa.Rt
    Friend WithEvents LabelArticolo As BrariZa.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pTvStampa As System.Windows.Forms.Button
End Class
