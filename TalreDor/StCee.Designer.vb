<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StCee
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StCee))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Test = New BrariZa.iDatiText()
        Me.StampoCodici = New BrariZa.iDatiText()
        Me.StampaDiControllo = New BrariZa.iDatiText()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.MantengoSegnoInPD = New BrariZa.iDatiText()
        Me.pChiusure = New BrariZa.Bottone(Me.components)
        Me.FrameEsercizio = New BrariZa.Frame()
        Me.EscludoChiusure = New BrariZa.iDatiText()
        Me.LabelChius = New BrariZa.LabelMultiLine()
        Me.LabelApert = New BrariZa.LabelMultiLine()
        Me.FrameEsercizioPrec = New BrariZa.Frame()
        Me.EsercizioContabileXPrec = New BrariZa.RtCombo()
        Me.EscludoChiusurePrec = New BrariZa.iDatiText()
        Me.LabelChiusPrec = New BrariZa.LabelMultiLine()
        Me.LabelApertPrec = New BrariZa.LabelMultiLine()
        Me.AaDataPrec = New BrariZa.iDatiText()
        Me.DaDataPrec = New BrariZa.iDatiText()
        Me.Frame2 = New BrariZa.Frame()
        Me.EsportaXbrl = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGriglia = New System.Windows.Forms.Button()
        Me.PConfermaStampaNuovo = New System.Windows.Forms.Button()
        Me.FrameEsercizio.SuspendLayout()
        Me.FrameEsercizioPrec.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(371, 5)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(70, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.Visible = False
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(286, 5)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(79, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.Visible = False
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        '
        'EsercizioContabileX
        '
        Me.EsercizioContabileX.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileX.Location = New System.Drawing.Point(4, 3)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(355, 23)
        Me.EsercizioContabileX.TabIndex = 59
        Me.EsercizioContabileX.Value = ""
        Me.EsercizioContabileX.zAllineaDx = False
        Me.EsercizioContabileX.zCaption = "Esercizio contabile"
        Me.EsercizioContabileX.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.EsercizioContabileX.zLunLabel = 170
        Me.EsercizioContabileX.zNomeCampoField = ""
        Me.EsercizioContabileX.zPriorita = 0
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zRsData = ""
        Me.EsercizioContabileX.zT1Invisible = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(415, 40)
        Me.McHelp1.TabIndex = 72
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.McHelp1.zFileDaAprire = "StCee.html"
        '
        'Test
        '
        Me.Test.BackColor = System.Drawing.Color.Transparent
        Me.Test.Location = New System.Drawing.Point(243, 394)
        Me.Test.Name = "Test"
        Me.Test.Size = New System.Drawing.Size(170, 24)
        Me.Test.TabIndex = 213
        Me.Test.Value = ""
        Me.Test.zAllineaDx = False
        Me.Test.zCaption = "test con importi fittizi"
        Me.Test.zColoreBlu = False
        Me.Test.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.Test.zLunLabel = 100
        Me.Test.zMaiuscolo = False
        Me.Test.zMaxDecimali = -1
        Me.Test.zMaxLength = 32767
        Me.Test.zMultiLine = False
        Me.Test.zNomeCampoField = ""
        Me.Test.zNumDecimali = 0
        Me.Test.zPriorita = 0
        Me.Test.zRsData = ""
        Me.Test.zTipo = GetType(Boolean)
        '
        'StampoCodici
        '
        Me.StampoCodici.BackColor = System.Drawing.Color.Transparent
        Me.StampoCodici.Location = New System.Drawing.Point(243, 375)
        Me.StampoCodici.Name = "StampoCodici"
        Me.StampoCodici.Size = New System.Drawing.Size(144, 23)
        Me.StampoCodici.TabIndex = 212
        Me.StampoCodici.Value = ""
        Me.StampoCodici.zAllineaDx = False
        Me.StampoCodici.zCaption = "stampo codici"
        Me.StampoCodici.zColoreBlu = False
        Me.StampoCodici.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.StampoCodici.zLunLabel = 100
        Me.StampoCodici.zMaiuscolo = False
        Me.StampoCodici.zMaxDecimali = -1
        Me.StampoCodici.zMaxLength = 32767
        Me.StampoCodici.zMultiLine = False
        Me.StampoCodici.zNomeCampoField = ""
        Me.StampoCodici.zNumDecimali = 0
        Me.StampoCodici.zPriorita = 0
        Me.StampoCodici.zRsData = ""
        Me.StampoCodici.zTipo = GetType(Boolean)
        '
        'StampaDiControllo
        '
        Me.StampaDiControllo.BackColor = System.Drawing.Color.Transparent
        Me.StampaDiControllo.Location = New System.Drawing.Point(243, 355)
        Me.StampaDiControllo.Name = "StampaDiControllo"
        Me.StampaDiControllo.Size = New System.Drawing.Size(361, 23)
        Me.StampaDiControllo.TabIndex = 214
        Me.StampaDiControllo.Value = ""
        Me.StampaDiControllo.zAllineaDx = False
        Me.StampaDiControllo.zCaption = "stampa di controllo con collegamenti al piano dei conti"
        Me.StampaDiControllo.zColoreBlu = False
        Me.StampaDiControllo.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.StampaDiControllo.zLunLabel = 100
        Me.StampaDiControllo.zMaiuscolo = False
        Me.StampaDiControllo.zMaxDecimali = -1
        Me.StampaDiControllo.zMaxLength = 32767
        Me.StampaDiControllo.zMultiLine = False
        Me.StampaDiControllo.zNomeCampoField = ""
        Me.StampaDiControllo.zNumDecimali = 0
        Me.StampaDiControllo.zPriorita = 0
        Me.StampaDiControllo.zRsData = ""
        Me.StampaDiControllo.zTipo = GetType(Boolean)
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(4, 4)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(437, 41)
        Me.LabelMultiLine1.TabIndex = 216
        Me.LabelMultiLine1.zBackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        '
        'MantengoSegnoInPD
        '
        Me.MantengoSegnoInPD.BackColor = System.Drawing.Color.Transparent
        Me.MantengoSegnoInPD.Location = New System.Drawing.Point(243, 414)
        Me.MantengoSegnoInPD.Name = "MantengoSegnoInPD"
        Me.MantengoSegnoInPD.Size = New System.Drawing.Size(170, 24)
        Me.MantengoSegnoInPD.TabIndex = 221
        Me.MantengoSegnoInPD.Value = ""
        Me.MantengoSegnoInPD.zAllineaDx = False
        Me.MantengoSegnoInPD.zCaption = "MantengoSegnoInPD"
        Me.MantengoSegnoInPD.zColoreBlu = False
        Me.MantengoSegnoInPD.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.MantengoSegnoInPD.zLunLabel = 100
        Me.MantengoSegnoInPD.zMaiuscolo = False
        Me.MantengoSegnoInPD.zMaxDecimali = -1
        Me.MantengoSegnoInPD.zMaxLength = 32767
        Me.MantengoSegnoInPD.zMultiLine = False
        Me.MantengoSegnoInPD.zNomeCampoField = ""
        Me.MantengoSegnoInPD.zNumDecimali = 0
        Me.MantengoSegnoInPD.zPriorita = 0
        Me.MantengoSegnoInPD.zRsData = ""
        Me.MantengoSegnoInPD.zTipo = GetType(Boolean)
        '
        'pChiusure
        '
        Me.pChiusure.AutoSize = True
        Me.pChiusure.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pChiusure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pChiusure.ForeColor = System.Drawing.Color.Black
        Me.pChiusure.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiusure.Location = New System.Drawing.Point(447, 4)
        Me.pChiusure.Name = "pChiusure"
        Me.pChiusure.Size = New System.Drawing.Size(219, 36)
        Me.pChiusure.TabIndex = 222
        Me.pChiusure.Text = "clicca qui per effettuare le chiusure adesso" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(si possono elimina" & _
            "re successivamente)"
        Me.pChiusure.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pChiusure.UseVisualStyleBackColor = True
        Me.pChiusure.zTipo = BrariZa.Bottone.TipiBottone.ContabScritture
        Me.pChiusure.zTred = False
        '
        'FrameEsercizio
        '
        Me.FrameEsercizio.Controls.Add(Me.EsercizioContabileX)
        Me.FrameEsercizio.Controls.Add(Me.EscludoChiusure)
        Me.FrameEsercizio.Controls.Add(Me.LabelChius)
        Me.FrameEsercizio.Controls.Add(Me.LabelApert)
        Me.FrameEsercizio.Controls.Add(Me.AaData)
        Me.FrameEsercizio.Controls.Add(Me.DaData)
        Me.FrameEsercizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizio.Location = New System.Drawing.Point(28, 165)
        Me.FrameEsercizio.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizio.Name = "FrameEsercizio"
        Me.FrameEsercizio.Size = New System.Drawing.Size(678, 75)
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
        Me.EscludoChiusure.Location = New System.Drawing.Point(371, 34)
        Me.EscludoChiusure.Name = "EscludoChiusure"
        Me.EscludoChiusure.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusure.TabIndex = 523
        Me.EscludoChiusure.Value = ""
        Me.EscludoChiusure.zAllineaDx = False
        Me.EscludoChiusure.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusure.zColoreBlu = False
        Me.EscludoChiusure.zDimensione = BrariZa.Varie.Dimensioni.Medium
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
        '
        'LabelChius
        '
        Me.LabelChius.AutoScroll = True
        Me.LabelChius.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChius.Location = New System.Drawing.Point(365, 3)
        Me.LabelChius.Name = "LabelChius"
        Me.LabelChius.Size = New System.Drawing.Size(294, 28)
        Me.LabelChius.TabIndex = 525
        Me.LabelChius.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChius.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelChius.zText = "scritture chiusura automatiche NON ancora effettuate"
        '
        'LabelApert
        '
        Me.LabelApert.AutoScroll = True
        Me.LabelApert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApert.ForeColor = System.Drawing.Color.Black
        Me.LabelApert.Location = New System.Drawing.Point(4, 29)
        Me.LabelApert.Name = "LabelApert"
        Me.LabelApert.Size = New System.Drawing.Size(333, 38)
        Me.LabelApert.TabIndex = 524
        Me.LabelApert.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApert.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelApert.zText = "LabelApert"
        '
        'FrameEsercizioPrec
        '
        Me.FrameEsercizioPrec.Controls.Add(Me.EsercizioContabileXPrec)
        Me.FrameEsercizioPrec.Controls.Add(Me.EscludoChiusurePrec)
        Me.FrameEsercizioPrec.Controls.Add(Me.LabelChiusPrec)
        Me.FrameEsercizioPrec.Controls.Add(Me.LabelApertPrec)
        Me.FrameEsercizioPrec.Controls.Add(Me.AaDataPrec)
        Me.FrameEsercizioPrec.Controls.Add(Me.DaDataPrec)
        Me.FrameEsercizioPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameEsercizioPrec.Location = New System.Drawing.Point(28, 248)
        Me.FrameEsercizioPrec.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameEsercizioPrec.Name = "FrameEsercizioPrec"
        Me.FrameEsercizioPrec.Size = New System.Drawing.Size(678, 75)
        Me.FrameEsercizioPrec.TabIndex = 528
        Me.FrameEsercizioPrec.zCaption = ""
        Me.FrameEsercizioPrec.zColore = System.Drawing.Color.Transparent
        Me.FrameEsercizioPrec.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameEsercizioPrec.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameEsercizioPrec.zSpessoreBordo = 1
        Me.FrameEsercizioPrec.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.FrameEsercizioPrec.zTred = False
        '
        'EsercizioContabileXPrec
        '
        Me.EsercizioContabileXPrec.BackColor = System.Drawing.SystemColors.Control
        Me.EsercizioContabileXPrec.Location = New System.Drawing.Point(4, 3)
        Me.EsercizioContabileXPrec.Name = "EsercizioContabileXPrec"
        Me.EsercizioContabileXPrec.Size = New System.Drawing.Size(355, 21)
        Me.EsercizioContabileXPrec.TabIndex = 59
        Me.EsercizioContabileXPrec.Value = ""
        Me.EsercizioContabileXPrec.zAllineaDx = False
        Me.EsercizioContabileXPrec.zCaption = "Esercizio contabile prec."
        Me.EsercizioContabileXPrec.zDimensione = BrariZa.Varie.Dimensioni.Mediumbig
        Me.EsercizioContabileXPrec.zLunLabel = 170
        Me.EsercizioContabileXPrec.zNomeCampoField = ""
        Me.EsercizioContabileXPrec.zPriorita = 0
        Me.EsercizioContabileXPrec.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileXPrec.zRsData = ""
        Me.EsercizioContabileXPrec.zT1Invisible = False
        '
        'EscludoChiusurePrec
        '
        Me.EscludoChiusurePrec.BackColor = System.Drawing.Color.Transparent
        Me.EscludoChiusurePrec.ForeColor = System.Drawing.Color.Red
        Me.EscludoChiusurePrec.Location = New System.Drawing.Point(371, 32)
        Me.EscludoChiusurePrec.Name = "EscludoChiusurePrec"
        Me.EscludoChiusurePrec.Size = New System.Drawing.Size(160, 20)
        Me.EscludoChiusurePrec.TabIndex = 523
        Me.EscludoChiusurePrec.Value = ""
        Me.EscludoChiusurePrec.zAllineaDx = False
        Me.EscludoChiusurePrec.zCaption = "Escludo chiusura conti"
        Me.EscludoChiusurePrec.zColoreBlu = False
        Me.EscludoChiusurePrec.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.EscludoChiusurePrec.zLunLabel = 100
        Me.EscludoChiusurePrec.zMaiuscolo = False
        Me.EscludoChiusurePrec.zMaxDecimali = -1
        Me.EscludoChiusurePrec.zMaxLength = 32767
        Me.EscludoChiusurePrec.zMultiLine = False
        Me.EscludoChiusurePrec.zNomeCampoField = Nothing
        Me.EscludoChiusurePrec.zNumDecimali = 2
        Me.EscludoChiusurePrec.zPriorita = 0
        Me.EscludoChiusurePrec.zRsData = ""
        Me.EscludoChiusurePrec.zTipo = GetType(Boolean)
        '
        'LabelChiusPrec
        '
        Me.LabelChiusPrec.AutoScroll = True
        Me.LabelChiusPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChiusPrec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelChiusPrec.Location = New System.Drawing.Point(365, 3)
        Me.LabelChiusPrec.Name = "LabelChiusPrec"
        Me.LabelChiusPrec.Size = New System.Drawing.Size(294, 28)
        Me.LabelChiusPrec.TabIndex = 525
        Me.LabelChiusPrec.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelChiusPrec.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelChiusPrec.zText = "scritture chiusura automatiche NON ancora effettuate"
        '
        'LabelApertPrec
        '
        Me.LabelApertPrec.AutoScroll = True
        Me.LabelApertPrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelApertPrec.ForeColor = System.Drawing.Color.Black
        Me.LabelApertPrec.Location = New System.Drawing.Point(4, 30)
        Me.LabelApertPrec.Name = "LabelApertPrec"
        Me.LabelApertPrec.Size = New System.Drawing.Size(333, 38)
        Me.LabelApertPrec.TabIndex = 524
        Me.LabelApertPrec.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelApertPrec.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.LabelApertPrec.zText = "LabelApert"
        '
        'AaDataPrec
        '
        Me.AaDataPrec.BackColor = System.Drawing.Color.Transparent
        Me.AaDataPrec.Location = New System.Drawing.Point(433, 3)
        Me.AaDataPrec.Name = "AaDataPrec"
        Me.AaDataPrec.Size = New System.Drawing.Size(70, 23)
        Me.AaDataPrec.TabIndex = 14
        Me.AaDataPrec.Value = ""
        Me.AaDataPrec.Visible = False
        Me.AaDataPrec.zAllineaDx = False
        Me.AaDataPrec.zCaption = "al"
        Me.AaDataPrec.zColoreBlu = False
        Me.AaDataPrec.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AaDataPrec.zLunLabel = 15
        Me.AaDataPrec.zMaiuscolo = False
        Me.AaDataPrec.zMaxDecimali = -1
        Me.AaDataPrec.zMaxLength = 32767
        Me.AaDataPrec.zMultiLine = False
        Me.AaDataPrec.zNomeCampoField = "Dt"
        Me.AaDataPrec.zNumDecimali = 0
        Me.AaDataPrec.zPriorita = 0
        Me.AaDataPrec.zRsData = ""
        Me.AaDataPrec.zTipo = GetType(Date)
        '
        'DaDataPrec
        '
        Me.DaDataPrec.BackColor = System.Drawing.Color.Transparent
        Me.DaDataPrec.Location = New System.Drawing.Point(339, 3)
        Me.DaDataPrec.Name = "DaDataPrec"
        Me.DaDataPrec.Size = New System.Drawing.Size(79, 23)
        Me.DaDataPrec.TabIndex = 13
        Me.DaDataPrec.Value = ""
        Me.DaDataPrec.Visible = False
        Me.DaDataPrec.zAllineaDx = False
        Me.DaDataPrec.zCaption = "dal"
        Me.DaDataPrec.zColoreBlu = False
        Me.DaDataPrec.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.DaDataPrec.zLunLabel = 20
        Me.DaDataPrec.zMaiuscolo = False
        Me.DaDataPrec.zMaxDecimali = -1
        Me.DaDataPrec.zMaxLength = 32767
        Me.DaDataPrec.zMultiLine = False
        Me.DaDataPrec.zNomeCampoField = "Dt"
        Me.DaDataPrec.zNumDecimali = 0
        Me.DaDataPrec.zPriorita = 0
        Me.DaDataPrec.zRsData = ""
        Me.DaDataPrec.zTipo = GetType(Date)
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.LabelMultiLine1)
        Me.Frame2.Controls.Add(Me.pChiusure)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(28, 82)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(678, 55)
        Me.Frame2.TabIndex = 529
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Silver
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Custom
        Me.Frame2.zTred = False
        '
        'EsportaXbrl
        '
        Me.EsportaXbrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsportaXbrl.ForeColor = System.Drawing.Color.Blue
        Me.EsportaXbrl.Location = New System.Drawing.Point(494, 394)
        Me.EsportaXbrl.Name = "EsportaXbrl"
        Me.EsportaXbrl.Size = New System.Drawing.Size(235, 24)
        Me.EsportaXbrl.TabIndex = 531
        Me.EsportaXbrl.Text = "Esporta per traformare in XBRL"
        Me.EsportaXbrl.UseVisualStyleBackColor = True
        Me.EsportaXbrl.Visible = False
        '
        'pVisualizzaSuGriglia
        '
        Me.pVisualizzaSuGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaSuGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia.Location = New System.Drawing.Point(143, 458)
        Me.pVisualizzaSuGriglia.Name = "pVisualizzaSuGriglia"
        Me.pVisualizzaSuGriglia.Size = New System.Drawing.Size(176, 34)
        Me.pVisualizzaSuGriglia.TabIndex = 533
        Me.pVisualizzaSuGriglia.Text = "Visualizza su griglia"
        Me.pVisualizzaSuGriglia.UseVisualStyleBackColor = True
        '
        'PConfermaStampaNuovo
        '
        Me.PConfermaStampaNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PConfermaStampaNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaStampaNuovo.Location = New System.Drawing.Point(325, 458)
        Me.PConfermaStampaNuovo.Name = "PConfermaStampaNuovo"
        Me.PConfermaStampaNuovo.Size = New System.Drawing.Size(223, 34)
        Me.PConfermaStampaNuovo.TabIndex = 534
        Me.PConfermaStampaNuovo.Text = "Stampa bilancio riclassificato"
        Me.PConfermaStampaNuovo.UseVisualStyleBackColor = True
        '
        'StCee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 518)
        Me.Controls.Add(Me.PConfermaStampaNuovo)
        Me.Controls.Add(Me.pVisualizzaSuGriglia)
        Me.Controls.Add(Me.EsportaXbrl)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.FrameEsercizioPrec)
        Me.Controls.Add(Me.FrameEsercizio)
        Me.Controls.Add(Me.MantengoSegnoInPD)
        Me.Controls.Add(Me.StampaDiControllo)
        Me.Controls.Add(Me.Test)
        Me.Controls.Add(Me.StampoCodici)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StCee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa bilancio riclassificato (schema cee)"
        Me.FrameEsercizio.ResumeLayout(False)
        Me.FrameEsercizioPrec.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Test As BrariZa.iDatiText
    Friend WithEvents StampoCodici As BrariZa.iDatiText
    Friend WithEvents StampaDiControllo As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents MantengoSegnoInPD As BrariZa.iDatiText
    Friend WithEvents pChiusure As BrariZa.Bottone
    Friend WithEvents FrameEsercizio As BrariZa.Frame
    Friend WithEvents EscludoChiusure As BrariZa.iDatiText
    Friend WithEvents LabelChius As BrariZa.LabelMultiLine
    Friend WithEvents LabelApert As BrariZa.LabelMultiLine
    Friend WithEvents FrameEsercizioPrec As BrariZa.Frame
    Friend WithEvents EscludoChiusurePrec As BrariZa.iDatiText
    Friend WithEvents LabelChiusPrec As BrariZa.LabelMultiLine
    Friend WithEvents LabelApertPrec As BrariZa.LabelMultiLine
    Friend WithEvents EsercizioContabileXPrec As BrariZa.RtCombo
    Friend WithEvents AaDataPrec As BrariZa.iDatiText
    Friend WithEvents DaDataPrec As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents EsportaXbrl As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGriglia As System.Windows.Forms.Button
    Friend WithEvents PConfermaStampaNuovo As System.Windows.Forms.Button
End Class
