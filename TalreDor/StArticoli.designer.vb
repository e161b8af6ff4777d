<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StArticoli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StArticoli))
        Me.OptLibro = New System.Windows.Forms.RadioButton()
        Me.OptElenco = New System.Windows.Forms.RadioButton()
        Me.PAzzera = New System.Windows.Forms.Button()
        Me.ConfermaStampaNuovo = New BrariZa.Bottone(Me.components)
        Me.Visualizza = New BrariZa.Bottone(Me.components)
        Me.LabelNoReg = New BrariZa.LabelMultiLine()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.FrameLibro = New BrariZa.Frame()
        Me.NoNprotNonIvaLibrogiorn = New BrariZa.iDatiText()
        Me.Frame3 = New BrariZa.Frame()
        Me.NPrimaRiga = New BrariZa.iDatiText()
        Me.NPrimaPag = New BrariZa.iDatiText()
        Me.FrameElenco = New BrariZa.Frame()
        Me.AaNProt = New BrariZa.Rt()
        Me.DaNProt = New BrariZa.Rt()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OptPerRivaNprot = New System.Windows.Forms.RadioButton()
        Me.OptNreg = New System.Windows.Forms.RadioButton()
        Me.OptPerData = New System.Windows.Forms.RadioButton()
        Me.SoloCausaleArt = New BrariZa.Rt()
        Me.OptTutto = New System.Windows.Forms.RadioButton()
        Me.OptSoloIva = New System.Windows.Forms.RadioButton()
        Me.SoloRiva = New BrariZa.Rt()
        Me.OptSoloNonIva = New System.Windows.Forms.RadioButton()
        Me.AnnoX = New BrariZa.Rt()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.ConfermaStampaCompattaNuovo = New BrariZa.Bottone(Me.components)
        Me.AaArticolo = New BrariZa.Rt()
        Me.DaArticolo = New BrariZa.Rt()
        Me.FrameLibro.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.FrameElenco.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptLibro
        '
        Me.OptLibro.AutoSize = True
        Me.OptLibro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptLibro.Location = New System.Drawing.Point(175, 70)
        Me.OptLibro.Name = "OptLibro"
        Me.OptLibro.Size = New System.Drawing.Size(107, 20)
        Me.OptLibro.TabIndex = 49
        Me.OptLibro.Text = "LibroGiornale"
        Me.OptLibro.UseVisualStyleBackColor = True
        '
        'OptElenco
        '
        Me.OptElenco.AutoSize = True
        Me.OptElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptElenco.Location = New System.Drawing.Point(308, 70)
        Me.OptElenco.Name = "OptElenco"
        Me.OptElenco.Size = New System.Drawing.Size(170, 20)
        Me.OptElenco.TabIndex = 50
        Me.OptElenco.Text = "Elenco scritture contabili"
        Me.OptElenco.UseVisualStyleBackColor = True
        '
        'PAzzera
        '
        Me.PAzzera.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PAzzera.Location = New System.Drawing.Point(142, 105)
        Me.PAzzera.Name = "PAzzera"
        Me.PAzzera.Size = New System.Drawing.Size(188, 23)
        Me.PAzzera.TabIndex = 54
        Me.PAzzera.Text = "Azzera ultima data stampata sul giornale"
        Me.PAzzera.UseVisualStyleBackColor = True
        '
        'ConfermaStampaNuovo
        '
        Me.ConfermaStampaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampaNuovo.Image = CType(resources.GetObject("ConfermaStampaNuovo.Image"), System.Drawing.Image)
        Me.ConfermaStampaNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampaNuovo.Location = New System.Drawing.Point(285, 449)
        Me.ConfermaStampaNuovo.Name = "ConfermaStampaNuovo"
        Me.ConfermaStampaNuovo.Size = New System.Drawing.Size(101, 33)
        Me.ConfermaStampaNuovo.TabIndex = 520
        Me.ConfermaStampaNuovo.Text = "Stampa"
        Me.ConfermaStampaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampaNuovo.UseVisualStyleBackColor = True
        Me.ConfermaStampaNuovo.zTipo = BrariZa.Bottone.TipiBottone.StornoScritt
        Me.ConfermaStampaNuovo.zTred = False
        '
        'Visualizza
        '
        Me.Visualizza.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Visualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Visualizza.ForeColor = System.Drawing.Color.Blue
        Me.Visualizza.Image = CType(resources.GetObject("Visualizza.Image"), System.Drawing.Image)
        Me.Visualizza.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Visualizza.Location = New System.Drawing.Point(130, 449)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Size = New System.Drawing.Size(128, 33)
        Me.Visualizza.TabIndex = 519
        Me.Visualizza.Text = "visualizza"
        Me.Visualizza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Visualizza.UseVisualStyleBackColor = True
        Me.Visualizza.zTipo = BrariZa.Bottone.TipiBottone.Visualizza_Dati
        Me.Visualizza.zTred = False
        '
        'LabelNoReg
        '
        Me.LabelNoReg.AutoScroll = True
        Me.LabelNoReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNoReg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelNoReg.Location = New System.Drawing.Point(336, 105)
        Me.LabelNoReg.Name = "LabelNoReg"
        Me.LabelNoReg.Size = New System.Drawing.Size(171, 52)
        Me.LabelNoReg.TabIndex = 74
        Me.LabelNoReg.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelNoReg.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.LabelNoReg.zText = "LabelNoReg"
        Me.LabelNoReg.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(373, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.McHelp1.zFileDaAprire = ""
        '
        'FrameLibro
        '
        Me.FrameLibro.Controls.Add(Me.NoNprotNonIvaLibrogiorn)
        Me.FrameLibro.Controls.Add(Me.Frame3)
        Me.FrameLibro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameLibro.Location = New System.Drawing.Point(12, 369)
        Me.FrameLibro.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameLibro.Name = "FrameLibro"
        Me.FrameLibro.Size = New System.Drawing.Size(654, 60)
        Me.FrameLibro.TabIndex = 52
        Me.FrameLibro.zCaption = "stampa libro giornale"
        Me.FrameLibro.zColore = System.Drawing.Color.Transparent
        Me.FrameLibro.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameLibro.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameLibro.zSpessoreBordo = 1
        Me.FrameLibro.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameLibro.zTred = False
        '
        'NoNprotNonIvaLibrogiorn
        '
        Me.NoNprotNonIvaLibrogiorn.BackColor = System.Drawing.Color.Transparent
        Me.NoNprotNonIvaLibrogiorn.Location = New System.Drawing.Point(14, 20)
        Me.NoNprotNonIvaLibrogiorn.Name = "NoNprotNonIvaLibrogiorn"
        Me.NoNprotNonIvaLibrogiorn.Size = New System.Drawing.Size(112, 29)
        Me.NoNprotNonIvaLibrogiorn.TabIndex = 118
        Me.NoNprotNonIvaLibrogiorn.Value = ""
        Me.NoNprotNonIvaLibrogiorn.zAllineaDx = False
        Me.NoNprotNonIvaLibrogiorn.zCaption = "registrazioni non iva: non stampo il N.protollo"
        Me.NoNprotNonIvaLibrogiorn.zColoreBlu = False
        Me.NoNprotNonIvaLibrogiorn.zDimensione = BrariZa.Varie.Dimensioni.sLarge
        Me.NoNprotNonIvaLibrogiorn.zLunLabel = 120
        Me.NoNprotNonIvaLibrogiorn.zMaiuscolo = False
        Me.NoNprotNonIvaLibrogiorn.zMaxDecimali = -1
        Me.NoNprotNonIvaLibrogiorn.zMaxLength = 16
        Me.NoNprotNonIvaLibrogiorn.zMultiLine = False
        Me.NoNprotNonIvaLibrogiorn.zNomeCampoField = Nothing
        Me.NoNprotNonIvaLibrogiorn.zNumDecimali = 2
        Me.NoNprotNonIvaLibrogiorn.zPriorita = 0
        Me.NoNprotNonIvaLibrogiorn.zRsData = ""
        Me.NoNprotNonIvaLibrogiorn.zTipo = GetType(Boolean)
        Me.NoNprotNonIvaLibrogiorn.zToolTipDescrizione = Nothing
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.NPrimaRiga)
        Me.Frame3.Controls.Add(Me.NPrimaPag)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(143, 21)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(313, 32)
        Me.Frame3.TabIndex = 117
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame3.zSpessoreBordo = 2
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'NPrimaRiga
        '
        Me.NPrimaRiga.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaRiga.Location = New System.Drawing.Point(226, 6)
        Me.NPrimaRiga.Name = "NPrimaRiga"
        Me.NPrimaRiga.Size = New System.Drawing.Size(78, 23)
        Me.NPrimaRiga.TabIndex = 49
        Me.NPrimaRiga.Value = ""
        Me.NPrimaRiga.zAllineaDx = False
        Me.NPrimaRiga.zCaption = "riga"
        Me.NPrimaRiga.zColoreBlu = False
        Me.NPrimaRiga.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.NPrimaRiga.zLunLabel = 30
        Me.NPrimaRiga.zMaiuscolo = False
        Me.NPrimaRiga.zMaxDecimali = -1
        Me.NPrimaRiga.zMaxLength = 32767
        Me.NPrimaRiga.zMultiLine = False
        Me.NPrimaRiga.zNomeCampoField = Nothing
        Me.NPrimaRiga.zNumDecimali = 2
        Me.NPrimaRiga.zPriorita = 0
        Me.NPrimaRiga.zRsData = ""
        Me.NPrimaRiga.zTipo = GetType(Short)
        Me.NPrimaRiga.zToolTipDescrizione = Nothing
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(13, 6)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(207, 23)
        Me.NPrimaPag.TabIndex = 48
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "Numero prima pagina n."
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.NPrimaPag.zLunLabel = 150
        Me.NPrimaPag.zMaiuscolo = False
        Me.NPrimaPag.zMaxDecimali = -1
        Me.NPrimaPag.zMaxLength = 32767
        Me.NPrimaPag.zMultiLine = False
        Me.NPrimaPag.zNomeCampoField = Nothing
        Me.NPrimaPag.zNumDecimali = 2
        Me.NPrimaPag.zPriorita = 0
        Me.NPrimaPag.zRsData = ""
        Me.NPrimaPag.zTipo = GetType(Short)
        Me.NPrimaPag.zToolTipDescrizione = Nothing
        '
        'FrameElenco
        '
        Me.FrameElenco.Controls.Add(Me.AaNProt)
        Me.FrameElenco.Controls.Add(Me.DaNProt)
        Me.FrameElenco.Controls.Add(Me.Panel1)
        Me.FrameElenco.Controls.Add(Me.SoloCausaleArt)
        Me.FrameElenco.Controls.Add(Me.OptTutto)
        Me.FrameElenco.Controls.Add(Me.OptSoloIva)
        Me.FrameElenco.Controls.Add(Me.SoloRiva)
        Me.FrameElenco.Controls.Add(Me.OptSoloNonIva)
        Me.FrameElenco.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameElenco.Location = New System.Drawing.Point(12, 164)
        Me.FrameElenco.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameElenco.Name = "FrameElenco"
        Me.FrameElenco.Size = New System.Drawing.Size(654, 197)
        Me.FrameElenco.TabIndex = 51
        Me.FrameElenco.zCaption = "criteri per stampa elenco operazioni"
        Me.FrameElenco.zColore = System.Drawing.Color.Transparent
        Me.FrameElenco.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameElenco.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameElenco.zSpessoreBordo = 1
        Me.FrameElenco.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameElenco.zTred = False
        '
        'AaNProt
        '
        Me.AaNProt.BackColor = System.Drawing.Color.Transparent
        Me.AaNProt.Location = New System.Drawing.Point(203, 84)
        Me.AaNProt.Margin = New System.Windows.Forms.Padding(4)
        Me.AaNProt.Name = "AaNProt"
        Me.AaNProt.Size = New System.Drawing.Size(157, 23)
        Me.AaNProt.TabIndex = 51
        Me.AaNProt.Value = ""
        Me.AaNProt.zAllineaDx = False
        Me.AaNProt.zCaption = "A N.Prot"
        Me.AaNProt.zColoreBlu = False
        Me.AaNProt.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.AaNProt.zEsceAncheSeNonEsiste = False
        Me.AaNProt.zEventoBinocolo = False
        Me.AaNProt.zINIfile = ""
        Me.AaNProt.zLunCod = 50
        Me.AaNProt.zLunLabel = 80
        Me.AaNProt.zMaiuscolo = True
        Me.AaNProt.zMaxLength = 32767
        Me.AaNProt.zNomeCampoDescr = "NProt"
        Me.AaNProt.zNomeCampoDescr1 = ""
        Me.AaNProt.zNomeCampoField = ""
        Me.AaNProt.zNomeCampoIngresso = "NProt"
        Me.AaNProt.zObbligatorio = False
        Me.AaNProt.zOrderBy = "NProt"
        Me.AaNProt.zOrdineDescrescente = True
        Me.AaNProt.zPriorita = 0
        Me.AaNProt.zRecordSource = ""
        Me.AaNProt.zRsData = ""
        Me.AaNProt.zSt = Nothing
        Me.AaNProt.zTipo = GetType(Short)
        Me.AaNProt.zTitolo = "Ricerca registrazioni iva"
        Me.AaNProt.zToolTipDescrizione = Nothing
        Me.AaNProt.zTrePt = False
        '
        'DaNProt
        '
        Me.DaNProt.BackColor = System.Drawing.Color.Transparent
        Me.DaNProt.Location = New System.Drawing.Point(203, 59)
        Me.DaNProt.Margin = New System.Windows.Forms.Padding(4)
        Me.DaNProt.Name = "DaNProt"
        Me.DaNProt.Size = New System.Drawing.Size(157, 23)
        Me.DaNProt.TabIndex = 50
        Me.DaNProt.Value = ""
        Me.DaNProt.zAllineaDx = False
        Me.DaNProt.zCaption = "Da N.Prot"
        Me.DaNProt.zColoreBlu = False
        Me.DaNProt.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.DaNProt.zEsceAncheSeNonEsiste = False
        Me.DaNProt.zEventoBinocolo = False
        Me.DaNProt.zINIfile = ""
        Me.DaNProt.zLunCod = 50
        Me.DaNProt.zLunLabel = 80
        Me.DaNProt.zMaiuscolo = True
        Me.DaNProt.zMaxLength = 32767
        Me.DaNProt.zNomeCampoDescr = "NProt"
        Me.DaNProt.zNomeCampoDescr1 = ""
        Me.DaNProt.zNomeCampoField = ""
        Me.DaNProt.zNomeCampoIngresso = "NProt"
        Me.DaNProt.zObbligatorio = False
        Me.DaNProt.zOrderBy = "NProt"
        Me.DaNProt.zOrdineDescrescente = False
        Me.DaNProt.zPriorita = 0
        Me.DaNProt.zRecordSource = ""
        Me.DaNProt.zRsData = ""
        Me.DaNProt.zSt = Nothing
        Me.DaNProt.zTipo = GetType(Short)
        Me.DaNProt.zTitolo = "Ricerca registrazioni iva"
        Me.DaNProt.zToolTipDescrizione = Nothing
        Me.DaNProt.zTrePt = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.OptPerRivaNprot)
        Me.Panel1.Controls.Add(Me.OptNreg)
        Me.Panel1.Controls.Add(Me.OptPerData)
        Me.Panel1.Location = New System.Drawing.Point(14, 164)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 24)
        Me.Panel1.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Ordinamento per"
        '
        'OptPerRivaNprot
        '
        Me.OptPerRivaNprot.AutoSize = True
        Me.OptPerRivaNprot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerRivaNprot.Location = New System.Drawing.Point(258, 2)
        Me.OptPerRivaNprot.Name = "OptPerRivaNprot"
        Me.OptPerRivaNprot.Size = New System.Drawing.Size(161, 19)
        Me.OptPerRivaNprot.TabIndex = 44
        Me.OptPerRivaNprot.Text = "registro iva + n.protocollo"
        Me.OptPerRivaNprot.UseVisualStyleBackColor = True
        '
        'OptNreg
        '
        Me.OptNreg.AutoSize = True
        Me.OptNreg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNreg.Location = New System.Drawing.Point(427, 2)
        Me.OptNreg.Name = "OptNreg"
        Me.OptNreg.Size = New System.Drawing.Size(108, 19)
        Me.OptNreg.TabIndex = 46
        Me.OptNreg.Text = "N.registrazione"
        Me.OptNreg.UseVisualStyleBackColor = True
        '
        'OptPerData
        '
        Me.OptPerData.AutoSize = True
        Me.OptPerData.Checked = True
        Me.OptPerData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerData.Location = New System.Drawing.Point(129, 2)
        Me.OptPerData.Name = "OptPerData"
        Me.OptPerData.Size = New System.Drawing.Size(123, 19)
        Me.OptPerData.TabIndex = 45
        Me.OptPerData.TabStop = True
        Me.OptPerData.Text = "data registrazione"
        Me.OptPerData.UseVisualStyleBackColor = True
        '
        'SoloCausaleArt
        '
        Me.SoloCausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.SoloCausaleArt.Location = New System.Drawing.Point(15, 135)
        Me.SoloCausaleArt.Name = "SoloCausaleArt"
        Me.SoloCausaleArt.Size = New System.Drawing.Size(479, 23)
        Me.SoloCausaleArt.TabIndex = 39
        Me.SoloCausaleArt.Value = ""
        Me.SoloCausaleArt.zAllineaDx = False
        Me.SoloCausaleArt.zCaption = "Solo causale  contabile"
        Me.SoloCausaleArt.zColoreBlu = False
        Me.SoloCausaleArt.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.SoloCausaleArt.zEsceAncheSeNonEsiste = False
        Me.SoloCausaleArt.zEventoBinocolo = False
        Me.SoloCausaleArt.zINIfile = ""
        Me.SoloCausaleArt.zLunCod = 45
        Me.SoloCausaleArt.zLunLabel = 120
        Me.SoloCausaleArt.zMaiuscolo = True
        Me.SoloCausaleArt.zMaxLength = 32767
        Me.SoloCausaleArt.zNomeCampoDescr = "Descrizione"
        Me.SoloCausaleArt.zNomeCampoDescr1 = ""
        Me.SoloCausaleArt.zNomeCampoField = "CausaleArt"
        Me.SoloCausaleArt.zNomeCampoIngresso = "Cod"
        Me.SoloCausaleArt.zObbligatorio = False
        Me.SoloCausaleArt.zOrderBy = "Cod"
        Me.SoloCausaleArt.zOrdineDescrescente = False
        Me.SoloCausaleArt.zPriorita = 0
        Me.SoloCausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.SoloCausaleArt.zRsData = ""
        Me.SoloCausaleArt.zSt = Nothing
        Me.SoloCausaleArt.zTipo = GetType(String)
        Me.SoloCausaleArt.zTitolo = "Inrerrogazione causali contabilii"
        Me.SoloCausaleArt.zToolTipDescrizione = Nothing
        Me.SoloCausaleArt.zTrePt = False
        '
        'OptTutto
        '
        Me.OptTutto.Checked = True
        Me.OptTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutto.Location = New System.Drawing.Point(14, 12)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(140, 42)
        Me.OptTutto.TabIndex = 40
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "Tutte le registrazioni"
        Me.OptTutto.UseVisualStyleBackColor = True
        '
        'OptSoloIva
        '
        Me.OptSoloIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloIva.Location = New System.Drawing.Point(15, 89)
        Me.OptSoloIva.Name = "OptSoloIva"
        Me.OptSoloIva.Size = New System.Drawing.Size(129, 40)
        Me.OptSoloIva.TabIndex = 42
        Me.OptSoloIva.Text = "Solo registrazioni iva"
        Me.OptSoloIva.UseVisualStyleBackColor = True
        '
        'SoloRiva
        '
        Me.SoloRiva.BackColor = System.Drawing.Color.Transparent
        Me.SoloRiva.Enabled = False
        Me.SoloRiva.Location = New System.Drawing.Point(163, 30)
        Me.SoloRiva.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloRiva.Name = "SoloRiva"
        Me.SoloRiva.Size = New System.Drawing.Size(476, 23)
        Me.SoloRiva.TabIndex = 38
        Me.SoloRiva.Value = ""
        Me.SoloRiva.zAllineaDx = False
        Me.SoloRiva.zCaption = "Solo registro iva"
        Me.SoloRiva.zColoreBlu = False
        Me.SoloRiva.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.SoloRiva.zEsceAncheSeNonEsiste = False
        Me.SoloRiva.zEventoBinocolo = False
        Me.SoloRiva.zINIfile = ""
        Me.SoloRiva.zLunCod = 40
        Me.SoloRiva.zLunLabel = 120
        Me.SoloRiva.zMaiuscolo = True
        Me.SoloRiva.zMaxLength = 32767
        Me.SoloRiva.zNomeCampoDescr = "Descrizione"
        Me.SoloRiva.zNomeCampoDescr1 = ""
        Me.SoloRiva.zNomeCampoField = ""
        Me.SoloRiva.zNomeCampoIngresso = "Cod"
        Me.SoloRiva.zObbligatorio = False
        Me.SoloRiva.zOrderBy = "cod"
        Me.SoloRiva.zOrdineDescrescente = False
        Me.SoloRiva.zPriorita = 0
        Me.SoloRiva.zRecordSource = "Select * from ZRegistriIva"
        Me.SoloRiva.zRsData = ""
        Me.SoloRiva.zSt = Nothing
        Me.SoloRiva.zTipo = GetType(String)
        Me.SoloRiva.zTitolo = "Ricerca registri iva"
        Me.SoloRiva.zToolTipDescrizione = Nothing
        Me.SoloRiva.zTrePt = False
        '
        'OptSoloNonIva
        '
        Me.OptSoloNonIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloNonIva.Location = New System.Drawing.Point(15, 49)
        Me.OptSoloNonIva.Name = "OptSoloNonIva"
        Me.OptSoloNonIva.Size = New System.Drawing.Size(130, 40)
        Me.OptSoloNonIva.TabIndex = 41
        Me.OptSoloNonIva.Text = "Solo registrazioni non iva (NI)"
        Me.OptSoloNonIva.UseVisualStyleBackColor = True
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(12, 70)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(142, 23)
        Me.AnnoX.TabIndex = 0
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 45
        Me.AnnoX.zLunLabel = 70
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
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(8, 105)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(128, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.DaData.zLunLabel = 70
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
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(8, 134)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(128, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.NonDefinita
        Me.AaData.zLunLabel = 70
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
        'ConfermaStampaCompattaNuovo
        '
        Me.ConfermaStampaCompattaNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampaCompattaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampaCompattaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampaCompattaNuovo.Image = CType(resources.GetObject("ConfermaStampaCompattaNuovo.Image"), System.Drawing.Image)
        Me.ConfermaStampaCompattaNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampaCompattaNuovo.Location = New System.Drawing.Point(412, 449)
        Me.ConfermaStampaCompattaNuovo.Name = "ConfermaStampaCompattaNuovo"
        Me.ConfermaStampaCompattaNuovo.Size = New System.Drawing.Size(170, 33)
        Me.ConfermaStampaCompattaNuovo.TabIndex = 521
        Me.ConfermaStampaCompattaNuovo.Text = "Stampa compatta"
        Me.ConfermaStampaCompattaNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampaCompattaNuovo.UseVisualStyleBackColor = True
        Me.ConfermaStampaCompattaNuovo.zTipo = BrariZa.Bottone.TipiBottone.StornoScritt
        Me.ConfermaStampaCompattaNuovo.zTred = False
        '
        'AaArticolo
        '
        Me.AaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.AaArticolo.Location = New System.Drawing.Point(383, 138)
        Me.AaArticolo.Margin = New System.Windows.Forms.Padding(4)
        Me.AaArticolo.Name = "AaArticolo"
        Me.AaArticolo.Size = New System.Drawing.Size(194, 23)
        Me.AaArticolo.TabIndex = 50
        Me.AaArticolo.Value = ""
        Me.AaArticolo.Visible = False
        Me.AaArticolo.zAllineaDx = False
        Me.AaArticolo.zCaption = "A n,registrazione"
        Me.AaArticolo.zColoreBlu = False
        Me.AaArticolo.zDimensione = BrariZa.Varie.Dimensioni.[PIUpiu]
        Me.AaArticolo.zEsceAncheSeNonEsiste = False
        Me.AaArticolo.zEventoBinocolo = False
        Me.AaArticolo.zINIfile = ""
        Me.AaArticolo.zLunCod = 60
        Me.AaArticolo.zLunLabel = 110
        Me.AaArticolo.zMaiuscolo = True
        Me.AaArticolo.zMaxLength = 32767
        Me.AaArticolo.zNomeCampoDescr = "Nome"
        Me.AaArticolo.zNomeCampoDescr1 = ""
        Me.AaArticolo.zNomeCampoField = ""
        Me.AaArticolo.zNomeCampoIngresso = "nreg"
        Me.AaArticolo.zObbligatorio = False
        Me.AaArticolo.zOrderBy = "nreg"
        Me.AaArticolo.zOrdineDescrescente = True
        Me.AaArticolo.zPriorita = 0
        Me.AaArticolo.zRecordSource = ""
        Me.AaArticolo.zRsData = ""
        Me.AaArticolo.zSt = Nothing
        Me.AaArticolo.zTipo = GetType(Short)
        Me.AaArticolo.zTitolo = ""
        Me.AaArticolo.zToolTipDescrizione = Nothing
        Me.AaArticolo.zTrePt = False
        '
        'DaArticolo
        '
        Me.DaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.DaArticolo.Location = New System.Drawing.Point(383, 124)
        Me.DaArticolo.Margin = New System.Windows.Forms.Padding(4)
        Me.DaArticolo.Name = "DaArticolo"
        Me.DaArticolo.Size = New System.Drawing.Size(194, 23)
        Me.DaArticolo.TabIndex = 49
        Me.DaArticolo.Value = ""
        Me.DaArticolo.Visible = False
        Me.DaArticolo.zAllineaDx = False
        Me.DaArticolo.zCaption = "Da n.registrazione"
        Me.DaArticolo.zColoreBlu = False
        Me.DaArticolo.zDimensione = BrariZa.Varie.Dimensioni.[PIUpiu]
        Me.DaArticolo.zEsceAncheSeNonEsiste = False
        Me.DaArticolo.zEventoBinocolo = False
        Me.DaArticolo.zINIfile = ""
        Me.DaArticolo.zLunCod = 60
        Me.DaArticolo.zLunLabel = 110
        Me.DaArticolo.zMaiuscolo = True
        Me.DaArticolo.zMaxLength = 32767
        Me.DaArticolo.zNomeCampoDescr = "Nome"
        Me.DaArticolo.zNomeCampoDescr1 = ""
        Me.DaArticolo.zNomeCampoField = ""
        Me.DaArticolo.zNomeCampoIngresso = "nreg"
        Me.DaArticolo.zObbligatorio = False
        Me.DaArticolo.zOrderBy = "nreg"
        Me.DaArticolo.zOrdineDescrescente = True
        Me.DaArticolo.zPriorita = 0
        Me.DaArticolo.zRecordSource = ""
        Me.DaArticolo.zRsData = ""
        Me.DaArticolo.zSt = Nothing
        Me.DaArticolo.zTipo = GetType(Short)
        Me.DaArticolo.zTitolo = ""
        Me.DaArticolo.zToolTipDescrizione = Nothing
        Me.DaArticolo.zTrePt = False
        '
        'StArticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 497)
        Me.Controls.Add(Me.AaArticolo)
        Me.Controls.Add(Me.ConfermaStampaCompattaNuovo)
        Me.Controls.Add(Me.DaArticolo)
        Me.Controls.Add(Me.ConfermaStampaNuovo)
        Me.Controls.Add(Me.Visualizza)
        Me.Controls.Add(Me.LabelNoReg)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.PAzzera)
        Me.Controls.Add(Me.FrameLibro)
        Me.Controls.Add(Me.FrameElenco)
        Me.Controls.Add(Me.OptElenco)
        Me.Controls.Add(Me.OptLibro)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StArticoli"
        Me.Text = "Stampa LibroGiornale ed elenco scritture contabili"
        Me.FrameLibro.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.FrameElenco.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents SoloCausaleArt As BrariZa.Rt
    Friend WithEvents SoloRiva As BrariZa.Rt
    Friend WithEvents OptSoloIva As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloNonIva As System.Windows.Forms.RadioButton
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents OptLibro As System.Windows.Forms.RadioButton
    Friend WithEvents OptElenco As System.Windows.Forms.RadioButton
    Friend WithEvents FrameElenco As BrariZa.Frame
    Friend WithEvents FrameLibro As BrariZa.Frame
    Friend WithEvents PAzzera As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents LabelNoReg As BrariZa.LabelMultiLine
    Friend WithEvents Visualizza As BrariZa.Bottone
    Friend WithEvents OptNreg As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerData As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerRivaNprot As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ConfermaStampaNuovo As BrariZa.Bottone
    Friend WithEvents NPrimaRiga As BrariZa.iDatiText
    Friend WithEvents ConfermaStampaCompattaNuovo As BrariZa.Bottone
    Friend WithEvents AaArticolo As BrariZa.Rt
    Friend WithEvents DaArticolo As BrariZa.Rt
    Friend WithEvents AaNProt As BrariZa.Rt
    Friend WithEvents DaNProt As BrariZa.Rt
    Friend WithEvents NoNprotNonIvaLibrogiorn As BrariZa.iDatiText
End Class
