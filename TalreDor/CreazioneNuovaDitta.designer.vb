<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreazioneNuovaDitta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreazioneNuovaDitta))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CopioCespiti = New BrariZa.iDatiText()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.RegimeDiCassa = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.OptOrdinaria1 = New System.Windows.Forms.RadioButton()
        Me.OptSemplificata1 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.OptMensile1 = New System.Windows.Forms.RadioButton()
        Me.OptTrimestrale1 = New System.Windows.Forms.RadioButton()
        Me.CodFisc1 = New BrariZa.iDatiText()
        Me.Piva1 = New BrariZa.iDatiText()
        Me.DatiDitta1 = New BrariZa.iDatiText()
        Me.NuovoAnno1 = New BrariZa.iDatiText()
        Me.CopioProdotti = New BrariZa.iDatiText()
        Me.UgualeAnnoSolare1 = New BrariZa.iDatiText()
        Me.CopioCliFor = New BrariZa.iDatiText()
        Me.OptDuplicaDitta = New System.Windows.Forms.RadioButton()
        Me.OptNuovaDitta = New System.Windows.Forms.RadioButton()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PConfermaNuovaDitta = New BrariZa.Bottone(Me.components)
        Me.NomeNuovaDitta = New BrariZa.iDatiText()
        Me.ByteFattXmlNelDB = New BrariZa.iDatiText()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ByteFattXmlNelDB)
        Me.Panel1.Controls.Add(Me.CopioCespiti)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.RegimeDiCassa)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.CodFisc1)
        Me.Panel1.Controls.Add(Me.Piva1)
        Me.Panel1.Controls.Add(Me.DatiDitta1)
        Me.Panel1.Controls.Add(Me.NuovoAnno1)
        Me.Panel1.Controls.Add(Me.CopioProdotti)
        Me.Panel1.Controls.Add(Me.UgualeAnnoSolare1)
        Me.Panel1.Controls.Add(Me.CopioCliFor)
        Me.Panel1.Location = New System.Drawing.Point(18, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(874, 352)
        Me.Panel1.TabIndex = 12
        '
        'CopioCespiti
        '
        Me.CopioCespiti.BackColor = System.Drawing.Color.Transparent
        Me.CopioCespiti.Location = New System.Drawing.Point(12, 210)
        Me.CopioCespiti.Name = "CopioCespiti"
        Me.CopioCespiti.Size = New System.Drawing.Size(229, 23)
        Me.CopioCespiti.TabIndex = 121
        Me.CopioCespiti.Value = ""
        Me.CopioCespiti.zAllineaDx = False
        Me.CopioCespiti.zCaption = "Copio anagrafica cespiti"
        Me.CopioCespiti.zColoreBlu = False
        Me.CopioCespiti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CopioCespiti.zLunLabel = 100
        Me.CopioCespiti.zMaiuscolo = False
        Me.CopioCespiti.zMaxDecimali = -1
        Me.CopioCespiti.zMaxLength = 32767
        Me.CopioCespiti.zMultiLine = False
        Me.CopioCespiti.zNomeCampoField = Nothing
        Me.CopioCespiti.zNumDecimali = 2
        Me.CopioCespiti.zPriorita = 0
        Me.CopioCespiti.zRsData = ""
        Me.CopioCespiti.zTipo = GetType(Boolean)
        Me.CopioCespiti.zToolTipDescrizione = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(49, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(720, 55)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'RegimeDiCassa
        '
        Me.RegimeDiCassa.BackColor = System.Drawing.Color.Transparent
        Me.RegimeDiCassa.Location = New System.Drawing.Point(338, 79)
        Me.RegimeDiCassa.Name = "RegimeDiCassa"
        Me.RegimeDiCassa.Size = New System.Drawing.Size(130, 23)
        Me.RegimeDiCassa.TabIndex = 86
        Me.RegimeDiCassa.Value = ""
        Me.RegimeDiCassa.zAllineaDx = False
        Me.RegimeDiCassa.zCaption = "Regime Di Cassa"
        Me.RegimeDiCassa.zColoreBlu = False
        Me.RegimeDiCassa.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RegimeDiCassa.zLunLabel = 120
        Me.RegimeDiCassa.zMaiuscolo = False
        Me.RegimeDiCassa.zMaxDecimali = -1
        Me.RegimeDiCassa.zMaxLength = 16
        Me.RegimeDiCassa.zMultiLine = False
        Me.RegimeDiCassa.zNomeCampoField = Nothing
        Me.RegimeDiCassa.zNumDecimali = 2
        Me.RegimeDiCassa.zPriorita = 0
        Me.RegimeDiCassa.zRsData = ""
        Me.RegimeDiCassa.zTipo = GetType(Boolean)
        Me.RegimeDiCassa.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(336, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Liquidazione iva"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.OptOrdinaria1)
        Me.Panel3.Controls.Add(Me.OptSemplificata1)
        Me.Panel3.Location = New System.Drawing.Point(334, 151)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(303, 21)
        Me.Panel3.TabIndex = 84
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Contabilità"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'OptOrdinaria1
        '
        Me.OptOrdinaria1.AutoSize = True
        Me.OptOrdinaria1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptOrdinaria1.Location = New System.Drawing.Point(126, 2)
        Me.OptOrdinaria1.Name = "OptOrdinaria1"
        Me.OptOrdinaria1.Size = New System.Drawing.Size(79, 20)
        Me.OptOrdinaria1.TabIndex = 3
        Me.OptOrdinaria1.TabStop = True
        Me.OptOrdinaria1.Text = "ordinaria"
        Me.OptOrdinaria1.UseVisualStyleBackColor = True
        '
        'OptSemplificata1
        '
        Me.OptSemplificata1.AutoSize = True
        Me.OptSemplificata1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSemplificata1.Location = New System.Drawing.Point(205, 2)
        Me.OptSemplificata1.Name = "OptSemplificata1"
        Me.OptSemplificata1.Size = New System.Drawing.Size(98, 20)
        Me.OptSemplificata1.TabIndex = 4
        Me.OptSemplificata1.TabStop = True
        Me.OptSemplificata1.Text = "semplificata"
        Me.OptSemplificata1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.OptMensile1)
        Me.Panel2.Controls.Add(Me.OptTrimestrale1)
        Me.Panel2.Location = New System.Drawing.Point(339, 124)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(298, 21)
        Me.Panel2.TabIndex = 83
        '
        'OptMensile1
        '
        Me.OptMensile1.AutoSize = True
        Me.OptMensile1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptMensile1.Location = New System.Drawing.Point(121, 2)
        Me.OptMensile1.Name = "OptMensile1"
        Me.OptMensile1.Size = New System.Drawing.Size(73, 20)
        Me.OptMensile1.TabIndex = 3
        Me.OptMensile1.TabStop = True
        Me.OptMensile1.Text = "mensile"
        Me.OptMensile1.UseVisualStyleBackColor = True
        '
        'OptTrimestrale1
        '
        Me.OptTrimestrale1.AutoSize = True
        Me.OptTrimestrale1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTrimestrale1.Location = New System.Drawing.Point(200, 2)
        Me.OptTrimestrale1.Name = "OptTrimestrale1"
        Me.OptTrimestrale1.Size = New System.Drawing.Size(88, 20)
        Me.OptTrimestrale1.TabIndex = 4
        Me.OptTrimestrale1.TabStop = True
        Me.OptTrimestrale1.Text = "trimestrale"
        Me.OptTrimestrale1.UseVisualStyleBackColor = True
        '
        'CodFisc1
        '
        Me.CodFisc1.BackColor = System.Drawing.Color.Transparent
        Me.CodFisc1.Location = New System.Drawing.Point(4, 108)
        Me.CodFisc1.Name = "CodFisc1"
        Me.CodFisc1.Size = New System.Drawing.Size(287, 23)
        Me.CodFisc1.TabIndex = 82
        Me.CodFisc1.Value = ""
        Me.CodFisc1.zAllineaDx = False
        Me.CodFisc1.zCaption = "Cod.fiscale"
        Me.CodFisc1.zColoreBlu = False
        Me.CodFisc1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodFisc1.zLunLabel = 120
        Me.CodFisc1.zMaiuscolo = False
        Me.CodFisc1.zMaxDecimali = -1
        Me.CodFisc1.zMaxLength = 16
        Me.CodFisc1.zMultiLine = False
        Me.CodFisc1.zNomeCampoField = Nothing
        Me.CodFisc1.zNumDecimali = 2
        Me.CodFisc1.zPriorita = 0
        Me.CodFisc1.zRsData = ""
        Me.CodFisc1.zTipo = GetType(String)
        Me.CodFisc1.zToolTipDescrizione = Nothing
        '
        'Piva1
        '
        Me.Piva1.BackColor = System.Drawing.Color.Transparent
        Me.Piva1.Location = New System.Drawing.Point(4, 79)
        Me.Piva1.Name = "Piva1"
        Me.Piva1.Size = New System.Drawing.Size(253, 23)
        Me.Piva1.TabIndex = 81
        Me.Piva1.Value = ""
        Me.Piva1.zAllineaDx = False
        Me.Piva1.zCaption = "Partita iva"
        Me.Piva1.zColoreBlu = False
        Me.Piva1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Piva1.zLunLabel = 120
        Me.Piva1.zMaiuscolo = False
        Me.Piva1.zMaxDecimali = -1
        Me.Piva1.zMaxLength = 16
        Me.Piva1.zMultiLine = False
        Me.Piva1.zNomeCampoField = Nothing
        Me.Piva1.zNumDecimali = 2
        Me.Piva1.zPriorita = 0
        Me.Piva1.zRsData = ""
        Me.Piva1.zTipo = GetType(String)
        Me.Piva1.zToolTipDescrizione = Nothing
        '
        'DatiDitta1
        '
        Me.DatiDitta1.BackColor = System.Drawing.Color.Transparent
        Me.DatiDitta1.Location = New System.Drawing.Point(4, 3)
        Me.DatiDitta1.Name = "DatiDitta1"
        Me.DatiDitta1.Size = New System.Drawing.Size(453, 70)
        Me.DatiDitta1.TabIndex = 9
        Me.DatiDitta1.Value = ""
        Me.DatiDitta1.zAllineaDx = False
        Me.DatiDitta1.zCaption = "ragione sociale, indirizzo, località  (max 4 righe)"
        Me.DatiDitta1.zColoreBlu = False
        Me.DatiDitta1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DatiDitta1.zLunLabel = 120
        Me.DatiDitta1.zMaiuscolo = False
        Me.DatiDitta1.zMaxDecimali = -1
        Me.DatiDitta1.zMaxLength = 255
        Me.DatiDitta1.zMultiLine = True
        Me.DatiDitta1.zNomeCampoField = Nothing
        Me.DatiDitta1.zNumDecimali = 2
        Me.DatiDitta1.zPriorita = 0
        Me.DatiDitta1.zRsData = ""
        Me.DatiDitta1.zTipo = GetType(String)
        Me.DatiDitta1.zToolTipDescrizione = Nothing
        '
        'NuovoAnno1
        '
        Me.NuovoAnno1.BackColor = System.Drawing.Color.Transparent
        Me.NuovoAnno1.Location = New System.Drawing.Point(4, 137)
        Me.NuovoAnno1.Name = "NuovoAnno1"
        Me.NuovoAnno1.Size = New System.Drawing.Size(175, 24)
        Me.NuovoAnno1.TabIndex = 5
        Me.NuovoAnno1.Value = ""
        Me.NuovoAnno1.zAllineaDx = False
        Me.NuovoAnno1.zCaption = "Anno inizio"
        Me.NuovoAnno1.zColoreBlu = False
        Me.NuovoAnno1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NuovoAnno1.zLunLabel = 120
        Me.NuovoAnno1.zMaiuscolo = False
        Me.NuovoAnno1.zMaxDecimali = -1
        Me.NuovoAnno1.zMaxLength = 32767
        Me.NuovoAnno1.zMultiLine = False
        Me.NuovoAnno1.zNomeCampoField = Nothing
        Me.NuovoAnno1.zNumDecimali = 2
        Me.NuovoAnno1.zPriorita = 0
        Me.NuovoAnno1.zRsData = ""
        Me.NuovoAnno1.zTipo = GetType(Short)
        Me.NuovoAnno1.zToolTipDescrizione = Nothing
        '
        'CopioProdotti
        '
        Me.CopioProdotti.BackColor = System.Drawing.Color.Transparent
        Me.CopioProdotti.Location = New System.Drawing.Point(12, 190)
        Me.CopioProdotti.Name = "CopioProdotti"
        Me.CopioProdotti.Size = New System.Drawing.Size(229, 23)
        Me.CopioProdotti.TabIndex = 8
        Me.CopioProdotti.Value = ""
        Me.CopioProdotti.zAllineaDx = False
        Me.CopioProdotti.zCaption = "Copio anagrafica prodotti e servizi"
        Me.CopioProdotti.zColoreBlu = False
        Me.CopioProdotti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CopioProdotti.zLunLabel = 100
        Me.CopioProdotti.zMaiuscolo = False
        Me.CopioProdotti.zMaxDecimali = -1
        Me.CopioProdotti.zMaxLength = 32767
        Me.CopioProdotti.zMultiLine = False
        Me.CopioProdotti.zNomeCampoField = Nothing
        Me.CopioProdotti.zNumDecimali = 2
        Me.CopioProdotti.zPriorita = 0
        Me.CopioProdotti.zRsData = ""
        Me.CopioProdotti.zTipo = GetType(Boolean)
        Me.CopioProdotti.zToolTipDescrizione = Nothing
        '
        'UgualeAnnoSolare1
        '
        Me.UgualeAnnoSolare1.BackColor = System.Drawing.Color.Transparent
        Me.UgualeAnnoSolare1.Location = New System.Drawing.Point(338, 98)
        Me.UgualeAnnoSolare1.Name = "UgualeAnnoSolare1"
        Me.UgualeAnnoSolare1.Size = New System.Drawing.Size(308, 23)
        Me.UgualeAnnoSolare1.TabIndex = 6
        Me.UgualeAnnoSolare1.Value = ""
        Me.UgualeAnnoSolare1.zAllineaDx = False
        Me.UgualeAnnoSolare1.zCaption = "Esercizio contabile coincidente con anno solare"
        Me.UgualeAnnoSolare1.zColoreBlu = False
        Me.UgualeAnnoSolare1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.UgualeAnnoSolare1.zLunLabel = 100
        Me.UgualeAnnoSolare1.zMaiuscolo = False
        Me.UgualeAnnoSolare1.zMaxDecimali = -1
        Me.UgualeAnnoSolare1.zMaxLength = 32767
        Me.UgualeAnnoSolare1.zMultiLine = False
        Me.UgualeAnnoSolare1.zNomeCampoField = Nothing
        Me.UgualeAnnoSolare1.zNumDecimali = 2
        Me.UgualeAnnoSolare1.zPriorita = 0
        Me.UgualeAnnoSolare1.zRsData = ""
        Me.UgualeAnnoSolare1.zTipo = GetType(Boolean)
        Me.UgualeAnnoSolare1.zToolTipDescrizione = Nothing
        '
        'CopioCliFor
        '
        Me.CopioCliFor.BackColor = System.Drawing.Color.Transparent
        Me.CopioCliFor.Location = New System.Drawing.Point(12, 171)
        Me.CopioCliFor.Name = "CopioCliFor"
        Me.CopioCliFor.Size = New System.Drawing.Size(229, 23)
        Me.CopioCliFor.TabIndex = 7
        Me.CopioCliFor.Value = ""
        Me.CopioCliFor.zAllineaDx = False
        Me.CopioCliFor.zCaption = "Copio anagrafica clienti e fornitori"
        Me.CopioCliFor.zColoreBlu = False
        Me.CopioCliFor.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CopioCliFor.zLunLabel = 100
        Me.CopioCliFor.zMaiuscolo = False
        Me.CopioCliFor.zMaxDecimali = -1
        Me.CopioCliFor.zMaxLength = 32767
        Me.CopioCliFor.zMultiLine = False
        Me.CopioCliFor.zNomeCampoField = Nothing
        Me.CopioCliFor.zNumDecimali = 2
        Me.CopioCliFor.zPriorita = 0
        Me.CopioCliFor.zRsData = ""
        Me.CopioCliFor.zTipo = GetType(Boolean)
        Me.CopioCliFor.zToolTipDescrizione = Nothing
        '
        'OptDuplicaDitta
        '
        Me.OptDuplicaDitta.AutoSize = True
        Me.OptDuplicaDitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDuplicaDitta.Location = New System.Drawing.Point(143, 113)
        Me.OptDuplicaDitta.Name = "OptDuplicaDitta"
        Me.OptDuplicaDitta.Size = New System.Drawing.Size(116, 22)
        Me.OptDuplicaDitta.TabIndex = 11
        Me.OptDuplicaDitta.TabStop = True
        Me.OptDuplicaDitta.Text = "duplicare ditta"
        Me.OptDuplicaDitta.UseVisualStyleBackColor = True
        '
        'OptNuovaDitta
        '
        Me.OptNuovaDitta.AutoSize = True
        Me.OptNuovaDitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNuovaDitta.Location = New System.Drawing.Point(143, 93)
        Me.OptNuovaDitta.Name = "OptNuovaDitta"
        Me.OptNuovaDitta.Size = New System.Drawing.Size(143, 22)
        Me.OptNuovaDitta.TabIndex = 10
        Me.OptNuovaDitta.TabStop = True
        Me.OptNuovaDitta.Tag = ""
        Me.OptNuovaDitta.Text = "creare nuova ditta"
        Me.OptNuovaDitta.UseVisualStyleBackColor = True
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P1.Location = New System.Drawing.Point(201, 535)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(454, 32)
        Me.P1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P1.TabIndex = 87
        Me.P1.TabStop = False
        Me.P1.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(280, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(521, 20)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "sulla nuova ditta verranno mantenute tabelle come codici iva, causali, tipi docum" & _
    "ento, ecc."
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(456, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(445, 30)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "si tratta del nome di una cartella, non utilizzare segni di interpunzione e carat" & _
    "teri particolari; il nome per esteso si inserisce nella casella 'ragione sociale" & _
    "'"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(5, 7)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(508, 40)
        Me.McHelp1.TabIndex = 13
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni sulla creazione nuova ditta"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = ""
        '
        'PConfermaNuovaDitta
        '
        Me.PConfermaNuovaDitta.AutoSize = True
        Me.PConfermaNuovaDitta.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConfermaNuovaDitta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaNuovaDitta.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaNuovaDitta.Image = CType(resources.GetObject("PConfermaNuovaDitta.Image"), System.Drawing.Image)
        Me.PConfermaNuovaDitta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaNuovaDitta.Location = New System.Drawing.Point(272, 496)
        Me.PConfermaNuovaDitta.Name = "PConfermaNuovaDitta"
        Me.PConfermaNuovaDitta.Size = New System.Drawing.Size(285, 33)
        Me.PConfermaNuovaDitta.TabIndex = 1
        Me.PConfermaNuovaDitta.Text = "Conferma creazione nuova ditta"
        Me.PConfermaNuovaDitta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConfermaNuovaDitta.UseVisualStyleBackColor = True
        Me.PConfermaNuovaDitta.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.PConfermaNuovaDitta.zTred = False
        '
        'NomeNuovaDitta
        '
        Me.NomeNuovaDitta.BackColor = System.Drawing.Color.Transparent
        Me.NomeNuovaDitta.Location = New System.Drawing.Point(22, 65)
        Me.NomeNuovaDitta.Name = "NomeNuovaDitta"
        Me.NomeNuovaDitta.Size = New System.Drawing.Size(432, 23)
        Me.NomeNuovaDitta.TabIndex = 0
        Me.NomeNuovaDitta.Value = ""
        Me.NomeNuovaDitta.zAllineaDx = False
        Me.NomeNuovaDitta.zCaption = "Nome nuova ditta"
        Me.NomeNuovaDitta.zColoreBlu = False
        Me.NomeNuovaDitta.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.NomeNuovaDitta.zLunLabel = 120
        Me.NomeNuovaDitta.zMaiuscolo = False
        Me.NomeNuovaDitta.zMaxDecimali = -1
        Me.NomeNuovaDitta.zMaxLength = 30
        Me.NomeNuovaDitta.zMultiLine = False
        Me.NomeNuovaDitta.zNomeCampoField = Nothing
        Me.NomeNuovaDitta.zNumDecimali = 2
        Me.NomeNuovaDitta.zPriorita = 0
        Me.NomeNuovaDitta.zRsData = ""
        Me.NomeNuovaDitta.zTipo = GetType(String)
        Me.NomeNuovaDitta.zToolTipDescrizione = Nothing
        '
        'ByteFattXmlNelDB
        '
        Me.ByteFattXmlNelDB.BackColor = System.Drawing.Color.Transparent
        Me.ByteFattXmlNelDB.Location = New System.Drawing.Point(12, 232)
        Me.ByteFattXmlNelDB.Name = "ByteFattXmlNelDB"
        Me.ByteFattXmlNelDB.Size = New System.Drawing.Size(483, 23)
        Me.ByteFattXmlNelDB.TabIndex = 742
        Me.ByteFattXmlNelDB.Value = ""
        Me.ByteFattXmlNelDB.zAllineaDx = False
        Me.ByteFattXmlNelDB.zCaption = "Inserisco i files Xml delle fatture elettroniche nel data base (ByteFattXmlNelDB)"
        Me.ByteFattXmlNelDB.zColoreBlu = False
        Me.ByteFattXmlNelDB.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ByteFattXmlNelDB.zLunLabel = 100
        Me.ByteFattXmlNelDB.zMaiuscolo = False
        Me.ByteFattXmlNelDB.zMaxDecimali = -1
        Me.ByteFattXmlNelDB.zMaxLength = 32767
        Me.ByteFattXmlNelDB.zMultiLine = False
        Me.ByteFattXmlNelDB.zNomeCampoField = Nothing
        Me.ByteFattXmlNelDB.zNumDecimali = 2
        Me.ByteFattXmlNelDB.zPriorita = 0
        Me.ByteFattXmlNelDB.zRsData = ""
        Me.ByteFattXmlNelDB.zTipo = GetType(Boolean)
        Me.ByteFattXmlNelDB.zToolTipDescrizione = Nothing
        '
        'CreazioneNuovaDitta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 569)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OptDuplicaDitta)
        Me.Controls.Add(Me.PConfermaNuovaDitta)
        Me.Controls.Add(Me.OptNuovaDitta)
        Me.Controls.Add(Me.NomeNuovaDitta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CreazioneNuovaDitta"
        Me.Text = "Creazione nuova ditta"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents NomeNuovaDitta As BrariZa.iDatiText
    Friend WithEvents PConfermaNuovaDitta As BrariZa.Bottone
    Friend WithEvents OptTrimestrale1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptMensile1 As System.Windows.Forms.RadioButton
    Friend WithEvents NuovoAnno1 As BrariZa.iDatiText
    Friend WithEvents CopioProdotti As BrariZa.iDatiText
    Friend WithEvents CopioCliFor As BrariZa.iDatiText
    Friend WithEvents DatiDitta1 As BrariZa.iDatiText
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptDuplicaDitta As System.Windows.Forms.RadioButton
    Friend WithEvents OptNuovaDitta As System.Windows.Forms.RadioButton
    Friend WithEvents CodFisc1 As BrariZa.iDatiText
    Friend WithEvents Piva1 As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents OptOrdinaria1 As System.Windows.Forms.RadioButton
    Friend WithEvents OptSemplificata1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents RegimeDiCassa As BrariZa.iDatiText
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents CopioCespiti As BrariZa.iDatiText
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents UgualeAnnoSolare1 As BrariZa.iDatiText
    Friend WithEvents ByteFattXmlNelDB As BrariZa.iDatiText
End Class
