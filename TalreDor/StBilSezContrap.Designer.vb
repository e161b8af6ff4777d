<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StBilSezContrap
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StBilSezContrap))
        Me.ConfermaStampa = New BrariZa.Bottone(Me.components)
        Me.McHelp1 = New BrariZa.McHelp
        Me.CkDettaglioCF = New BrariZa.iDatiText
        Me.FrameEsercizio = New BrariZa.Frame
        Me.EscludoChiusure = New BrariZa.iDatiText
        Me.LabelChius = New BrariZa.LabelMultiLine
        Me.EsercizioContabileX = New BrariZa.RtCombo
        Me.AaData = New BrariZa.iDatiText
        Me.DaData = New BrariZa.iDatiText
        Me.LabelApert = New BrariZa.LabelMultiLine
        Me.PanelLibroInventari = New System.Windows.Forms.Panel
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine
        Me.NPrimaPag = New BrariZa.iDatiText
        Me.NPagineDopo = New BrariZa.iDatiText
        Me.NPaginePrima = New BrariZa.iDatiText
        Me.OptLibroInventari = New System.Windows.Forms.RadioButton
        Me.OptBilancio = New System.Windows.Forms.RadioButton
        Me.OptSoloEconomico = New System.Windows.Forms.RadioButton
        Me.OptTutto = New System.Windows.Forms.RadioButton
        Me.PanelBilancio = New System.Windows.Forms.Panel
        Me.OptPatrimoniale = New System.Windows.Forms.RadioButton
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.ConfermaStampaNuova = New BrariZa.Bottone(Me.components)
        Me.FrameEsercizio.SuspendLayout()
        Me.PanelLibroInventari.SuspendLayout()
        Me.PanelBilancio.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConfermaStampa
        '
        Me.ConfermaStampa.AutoSize = True
        Me.ConfermaStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampa.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampa.Image = CType(resources.GetObject("ConfermaStampa.Image"), System.Drawing.Image)
        Me.ConfermaStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampa.Location = New System.Drawing.Point(243, 368)
        Me.ConfermaStampa.Name = "ConfermaStampa"
        Me.ConfermaStampa.Size = New System.Drawing.Size(168, 33)
        Me.ConfermaStampa.TabIndex = 70
        Me.ConfermaStampa.Text = "Conferma stampa"
        Me.ConfermaStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampa.UseVisualStyleBackColor = True
        Me.ConfermaStampa.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.ConfermaStampa.zTred = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(370, 40)
        Me.McHelp1.TabIndex = 72
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = ""
        '
        'CkDettaglioCF
        '
        Me.CkDettaglioCF.BackColor = System.Drawing.Color.Transparent
        Me.CkDettaglioCF.Location = New System.Drawing.Point(12, 351)
        Me.CkDettaglioCF.Name = "CkDettaglioCF"
        Me.CkDettaglioCF.Size = New System.Drawing.Size(176, 23)
        Me.CkDettaglioCF.TabIndex = 73
        Me.CkDettaglioCF.Value = ""
        Me.CkDettaglioCF.zAllineaDx = False
        Me.CkDettaglioCF.zCaption = "dettaglio clienti e fornitori"
        Me.CkDettaglioCF.zColoreBlu = False
        Me.CkDettaglioCF.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CkDettaglioCF.zLunLabel = 100
        Me.CkDettaglioCF.zMaiuscolo = False
        Me.CkDettaglioCF.zMaxDecimali = -1
        Me.CkDettaglioCF.zMaxLength = 32767
        Me.CkDettaglioCF.zMultiLine = False
        Me.CkDettaglioCF.zNomeCampoField = Nothing
        Me.CkDettaglioCF.zNumDecimali = 2
        Me.CkDettaglioCF.zPriorita = 0
        Me.CkDettaglioCF.zRsData = ""
        Me.CkDettaglioCF.zTipo = GetType(Boolean)
        Me.CkDettaglioCF.zToolTipDescrizione = Nothing
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.EscludoChiusure)
        Me.FrameEsercizio.Controls.Add(Me.LabelChius)
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Controls.Add(Me.AaData)
        Me.FrameEsercizio.Controls.Add(Me.DaData)
        Me.FrameEsercizio.Controls.Add(Me.LabelApert)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(13, 72)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(646, 83)
        Me.FrameEsercizio.TabIndex = 527
        Me.FrameEsercizio.zCaption = ""
        Me.FrameEsercizio.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizio.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizio.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizio.zSpessoreBordo = 1
        Me.FrameEsercizio.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizio.zTred = False
        '
        'EscludoChiusure
        '
        Me.EscludoChiusure.BackColor = System.Drawing.Color.Transparent
        Me.EscludoChiusure.ForeColor = System.Drawing.Color.Red
        Me.EscludoChiusure.Location = New System.Drawing.Point(342, 58)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.EscludoChiusure.zLunLabel = 100
        Me.EscludoChiusure.zMaiuscolo = False
        Me.EscludoChiusure.zMaxDecimali = -1
        Me.EscludoChiusure.zMaxLength = 32767
        Me.EscludoChiusure.zMultiLine = False
        Me.EscludoChiusure.zNomeCampoField = Nothing
        Me.EscludoChiusure.zNumDecimali = 2
        Me.EscludoChiusure.zPriorita = 0
        Me.EscludoChiusure.zRsData = ""
        Me.EscludoChiusure.zTipo = GetType(Boolean)
        Me.EscludoChiusure.zToolTipDescrizione = Nothing
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(342, 30)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(301, 27)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        Me.LabelChius.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(3, 5)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(320, 21)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.EsercizioContabileX.zLunLabel = 130
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(431, 5)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(71, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.AaData.zLunLabel = 15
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
        Me.DaData.Location = New System.Drawing.Point(347, 5)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(78, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.DaData.zLunLabel = 20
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
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(3, 30)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(333, 38)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.LabelApert.zText = "LabelApert"
        Me.LabelApert.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'PanelLibroInventari
        '
        Me.PanelLibroInventari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLibroInventari.Controls.Add(Me.Label1)
        Me.PanelLibroInventari.Controls.Add(Me.LabelMultiLine1)
        Me.PanelLibroInventari.Controls.Add(Me.NPrimaPag)
        Me.PanelLibroInventari.Controls.Add(Me.NPagineDopo)
        Me.PanelLibroInventari.Controls.Add(Me.NPaginePrima)
        Me.PanelLibroInventari.Location = New System.Drawing.Point(12, 258)
        Me.PanelLibroInventari.Name = "PanelLibroInventari"
        Me.PanelLibroInventari.Size = New System.Drawing.Size(643, 87)
        Me.PanelLibroInventari.TabIndex = 528
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 17)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Libro inventari"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(330, 9)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(299, 68)
        Me.LabelMultiLine1.TabIndex = 80
        Me.LabelMultiLine1.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(183, 9)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(140, 23)
        Me.NPrimaPag.TabIndex = 77
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "Numero prima pagina"
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NPrimaPag.zLunLabel = 110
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
        'NPagineDopo
        '
        Me.NPagineDopo.BackColor = System.Drawing.Color.Transparent
        Me.NPagineDopo.Location = New System.Drawing.Point(3, 55)
        Me.NPagineDopo.Name = "NPagineDopo"
        Me.NPagineDopo.Size = New System.Drawing.Size(321, 20)
        Me.NPagineDopo.TabIndex = 79
        Me.NPagineDopo.Value = ""
        Me.NPagineDopo.zAllineaDx = False
        Me.NPagineDopo.zCaption = "Numero pagine con sola numerazione ed intestazione dopo*"
        Me.NPagineDopo.zColoreBlu = False
        Me.NPagineDopo.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NPagineDopo.zLunLabel = 290
        Me.NPagineDopo.zMaiuscolo = False
        Me.NPagineDopo.zMaxDecimali = -1
        Me.NPagineDopo.zMaxLength = 32767
        Me.NPagineDopo.zMultiLine = False
        Me.NPagineDopo.zNomeCampoField = Nothing
        Me.NPagineDopo.zNumDecimali = 2
        Me.NPagineDopo.zPriorita = 0
        Me.NPagineDopo.zRsData = ""
        Me.NPagineDopo.zTipo = GetType(Short)
        Me.NPagineDopo.zToolTipDescrizione = Nothing
        '
        'NPaginePrima
        '
        Me.NPaginePrima.BackColor = System.Drawing.Color.Transparent
        Me.NPaginePrima.Location = New System.Drawing.Point(3, 33)
        Me.NPaginePrima.Name = "NPaginePrima"
        Me.NPaginePrima.Size = New System.Drawing.Size(321, 20)
        Me.NPaginePrima.TabIndex = 78
        Me.NPaginePrima.Value = ""
        Me.NPaginePrima.zAllineaDx = False
        Me.NPaginePrima.zCaption = "Numero pagine con sola numerazione ed intestazione prima*"
        Me.NPaginePrima.zColoreBlu = False
        Me.NPaginePrima.zDimensione = BrariZa.Varie.Dimensioni.Mini
        Me.NPaginePrima.zLunLabel = 290
        Me.NPaginePrima.zMaiuscolo = False
        Me.NPaginePrima.zMaxDecimali = -1
        Me.NPaginePrima.zMaxLength = 32767
        Me.NPaginePrima.zMultiLine = False
        Me.NPaginePrima.zNomeCampoField = Nothing
        Me.NPaginePrima.zNumDecimali = 2
        Me.NPaginePrima.zPriorita = 0
        Me.NPaginePrima.zRsData = ""
        Me.NPaginePrima.zTipo = GetType(Short)
        Me.NPaginePrima.zToolTipDescrizione = Nothing
        '
        'OptLibroInventari
        '
        Me.OptLibroInventari.AutoSize = True
        Me.OptLibroInventari.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptLibroInventari.Location = New System.Drawing.Point(341, 162)
        Me.OptLibroInventari.Name = "OptLibroInventari"
        Me.OptLibroInventari.Size = New System.Drawing.Size(109, 20)
        Me.OptLibroInventari.TabIndex = 530
        Me.OptLibroInventari.Text = "Libro Inventari"
        Me.OptLibroInventari.UseVisualStyleBackColor = True
        '
        'OptBilancio
        '
        Me.OptBilancio.AutoSize = True
        Me.OptBilancio.Checked = True
        Me.OptBilancio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBilancio.Location = New System.Drawing.Point(123, 162)
        Me.OptBilancio.Name = "OptBilancio"
        Me.OptBilancio.Size = New System.Drawing.Size(212, 20)
        Me.OptBilancio.TabIndex = 529
        Me.OptBilancio.TabStop = True
        Me.OptBilancio.Text = "Bilancio a sezioni contrapposte"
        Me.OptBilancio.UseVisualStyleBackColor = True
        '
        'OptSoloEconomico
        '
        Me.OptSoloEconomico.Location = New System.Drawing.Point(463, 3)
        Me.OptSoloEconomico.Name = "OptSoloEconomico"
        Me.OptSoloEconomico.Size = New System.Drawing.Size(147, 35)
        Me.OptSoloEconomico.TabIndex = 531
        Me.OptSoloEconomico.TabStop = True
        Me.OptSoloEconomico.Text = "Solo conto economico (contabilità semplificata)"
        Me.OptSoloEconomico.UseVisualStyleBackColor = True
        '
        'OptTutto
        '
        Me.OptTutto.AutoSize = True
        Me.OptTutto.Location = New System.Drawing.Point(228, 10)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(69, 17)
        Me.OptTutto.TabIndex = 532
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "Completo"
        Me.OptTutto.UseVisualStyleBackColor = True
        '
        'PanelBilancio
        '
        Me.PanelBilancio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBilancio.Controls.Add(Me.OptPatrimoniale)
        Me.PanelBilancio.Controls.Add(Me.Label2)
        Me.PanelBilancio.Controls.Add(Me.OptTutto)
        Me.PanelBilancio.Controls.Add(Me.OptSoloEconomico)
        Me.PanelBilancio.Location = New System.Drawing.Point(12, 197)
        Me.PanelBilancio.Name = "PanelBilancio"
        Me.PanelBilancio.Size = New System.Drawing.Size(643, 43)
        Me.PanelBilancio.TabIndex = 533
        '
        'OptPatrimoniale
        '
        Me.OptPatrimoniale.AutoSize = True
        Me.OptPatrimoniale.Location = New System.Drawing.Point(302, 11)
        Me.OptPatrimoniale.Name = "OptPatrimoniale"
        Me.OptPatrimoniale.Size = New System.Drawing.Size(155, 17)
        Me.OptPatrimoniale.TabIndex = 533
        Me.OptPatrimoniale.TabStop = True
        Me.OptPatrimoniale.Text = "Solo situazione patrimoniale"
        Me.OptPatrimoniale.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(204, 17)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Bilancio a sezioni contrapposte"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'ConfermaStampaNuova
        '
        Me.ConfermaStampaNuova.AutoSize = True
        Me.ConfermaStampaNuova.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampaNuova.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampaNuova.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampaNuova.Image = CType(resources.GetObject("ConfermaStampaNuova.Image"), System.Drawing.Image)
        Me.ConfermaStampaNuova.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampaNuova.Location = New System.Drawing.Point(474, 368)
        Me.ConfermaStampaNuova.Name = "ConfermaStampaNuova"
        Me.ConfermaStampaNuova.Size = New System.Drawing.Size(168, 33)
        Me.ConfermaStampaNuova.TabIndex = 534
        Me.ConfermaStampaNuova.Text = "Conferma stampa"
        Me.ConfermaStampaNuova.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampaNuova.UseVisualStyleBackColor = True
        Me.ConfermaStampaNuova.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.ConfermaStampaNuova.zTred = False
        '
        'StBilSezContrap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 413)
        Me.Controls.Add(Me.ConfermaStampaNuova)
        Me.Controls.Add(Me.PanelBilancio)
        Me.Controls.Add(Me.OptLibroInventari)
        Me.Controls.Add(Me.OptBilancio)
        Me.Controls.Add(Me.PanelLibroInventari)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.CkDettaglioCF)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.ConfermaStampa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StBilSezContrap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bilancio a sezioni contrapposte e Libro Inventari"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.PanelLibroInventari.ResumeLayout(False)
        Me.PanelLibroInventari.PerformLayout()
        Me.PanelBilancio.ResumeLayout(False)
        Me.PanelBilancio.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents ConfermaStampa As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents CkDettaglioCF As BrariZa.iDatiText
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
    Friend WithEvents PanelLibroInventari As System.Windows.Forms.Panel
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents NPagineDopo As BrariZa.iDatiText
    Friend WithEvents NPaginePrima As BrariZa.iDatiText
    Friend WithEvents OptLibroInventari As System.Windows.Forms.RadioButton
    Friend WithEvents OptBilancio As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloEconomico As System.Windows.Forms.RadioButton
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents PanelBilancio As System.Windows.Forms.Panel
    Friend WithEvents OptPatrimoniale As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents ConfermaStampaNuova As BrariZa.Bottone
End Class
