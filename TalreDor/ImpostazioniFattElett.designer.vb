<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImpostazioniFattElett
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImpostazioniFattElett))
        Me.PanelDocumiOpzioni = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.Demo = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.pAttivaModalitaDemo = New System.Windows.Forms.Button()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.ClientID = New BrariZa.iDatiText()
        Me.Username = New BrariZa.iDatiText()
        Me.Partner = New BrariZa.iDatiText()
        Me.optFattHtml = New System.Windows.Forms.RadioButton()
        Me.SpostaCartContabilizzate = New BrariZa.iDatiText()
        Me.Label15 = New BrariZa.Label(Me.components)
        Me.NonDataRegAuto = New BrariZa.iDatiText()
        Me.optFattPdf = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New BrariZa.Frame()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.PaIndirizzo = New BrariZa.iDatiText()
        Me.PaProv = New BrariZa.iDatiText()
        Me.PaCap = New BrariZa.iDatiText()
        Me.PaLocalita = New BrariZa.iDatiText()
        Me.IscrizRea = New BrariZa.iDatiText()
        Me.CodFiscDatiTrasm = New BrariZa.iDatiText()
        Me.DittaInLiquidazione = New BrariZa.iDatiText()
        Me.PaRagSoc = New BrariZa.iDatiText()
        Me.Piva = New BrariZa.iDatiText()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.CodFisc = New BrariZa.iDatiText()
        Me.DenominazioneTerzo = New BrariZa.iDatiText()
        Me.CapitaleSociale = New BrariZa.iDatiText()
        Me.PivaTerzo = New BrariZa.iDatiText()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CodFiscTerzo = New BrariZa.iDatiText()
        Me.SocioUnico = New BrariZa.iDatiText()
        Me.SoggettoEmittente = New BrariZa.iDatiText()
        Me.Frame2 = New BrariZa.Frame()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.EmailMittente = New BrariZa.iDatiText()
        Me.TelMittente = New BrariZa.iDatiText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RegimeFiscale = New BrariZa.Rt()
        Me.NomenclaturaAe = New BrariZa.iDatiText()
        Me.EscludoRIgheDescrittive = New BrariZa.iDatiText()
        Me.No1310 = New BrariZa.iDatiText()
        Me.NoNumDataNelNomeFile = New BrariZa.iDatiText()
        Me.PSalvaImpostazioni = New BrariZa.Bottone(Me.components)
        Me.LabelMultiLineInfoFatXml = New BrariZa.LabelMultiLine()
        Me.Frame3 = New BrariZa.Frame()
        Me.VisualizzoSdi = New BrariZa.iDatiText()
        Me.OpenSSL = New BrariZa.iDatiText()
        Me.Frame4 = New BrariZa.Frame()
        Me.Frame5 = New BrariZa.Frame()
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.CodiceTipoPredef = New BrariZa.iDatiText()
        Me.XmlMinuscolo = New BrariZa.iDatiText()
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PanelDocumiOpzioni.SuspendLayout
        Me.Frame1.SuspendLayout
        Me.Frame2.SuspendLayout
        Me.Frame3.SuspendLayout
        Me.Frame4.SuspendLayout
        Me.Frame5.SuspendLayout
        Me.SuspendLayout
        '
        'PanelDocumiOpzioni
        '
        Me.PanelDocumiOpzioni.Controls.Add(Me.Button1)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Label7)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Password)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Demo)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Label1)
        Me.PanelDocumiOpzioni.Controls.Add(Me.pAttivaModalitaDemo)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Label4)
        Me.PanelDocumiOpzioni.Controls.Add(Me.ClientID)
        Me.PanelDocumiOpzioni.Controls.Add(Me.Username)
        Me.PanelDocumiOpzioni.Location = New System.Drawing.Point(15, 63)
        Me.PanelDocumiOpzioni.Name = "PanelDocumiOpzioni"
        Me.PanelDocumiOpzioni.Size = New System.Drawing.Size(408, 95)
        Me.PanelDocumiOpzioni.TabIndex = 102
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(184, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(14, 14)
        Me.Button1.TabIndex = 133
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 16)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = "Password"
        '
        'Password
        '
        Me.Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Password.Location = New System.Drawing.Point(82, 41)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(96, 22)
        Me.Password.TabIndex = 131
        '
        'Demo
        '
        Me.Demo.BackColor = System.Drawing.Color.Transparent
        Me.Demo.Enabled = false
        Me.Demo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Demo.Location = New System.Drawing.Point(213, 68)
        Me.Demo.Name = "Demo"
        Me.Demo.Size = New System.Drawing.Size(169, 18)
        Me.Demo.TabIndex = 119
        Me.Demo.Value = ""
        Me.Demo.zAllineaDx = false
        Me.Demo.zCaption = "Modalità DEMO per testare servizio"
        Me.Demo.zColoreBlu = false
        Me.Demo.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Demo.zLunLabel = 75
        Me.Demo.zMaiuscolo = false
        Me.Demo.zMaxDecimali = -1
        Me.Demo.zMaxLength = 4
        Me.Demo.zMultiLine = false
        Me.Demo.zNomeCampoField = Nothing
        Me.Demo.zNumDecimali = 2
        Me.Demo.zPriorita = 0
        Me.Demo.zRsData = ""
        Me.Demo.zTipo = GetType(Boolean)
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 116
        Me.Label1.Text = "Credenziali"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'pAttivaModalitaDemo
        '
        Me.pAttivaModalitaDemo.Location = New System.Drawing.Point(389, 68)
        Me.pAttivaModalitaDemo.Name = "pAttivaModalitaDemo"
        Me.pAttivaModalitaDemo.Size = New System.Drawing.Size(14, 18)
        Me.pAttivaModalitaDemo.TabIndex = 120
        Me.pAttivaModalitaDemo.UseVisualStyleBackColor = true
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(201, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 49)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "Per il servizio Selnora (tipo 2) inserire utente e password dell'utente registrato "& _ 
            "su www.gestionale.example"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'ClientID
        '
        Me.ClientID.BackColor = System.Drawing.Color.Transparent
        Me.ClientID.Location = New System.Drawing.Point(3, 68)
        Me.ClientID.Name = "ClientID"
        Me.ClientID.Size = New System.Drawing.Size(175, 24)
        Me.ClientID.TabIndex = 113
        Me.ClientID.Value = ""
        Me.ClientID.zAllineaDx = false
        Me.ClientID.zCaption = "Client ID"
        Me.ClientID.zColoreBlu = false
        Me.ClientID.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.ClientID.zLunLabel = 80
        Me.ClientID.zMaiuscolo = false
        Me.ClientID.zMaxDecimali = -1
        Me.ClientID.zMaxLength = 40
        Me.ClientID.zMultiLine = false
        Me.ClientID.zNomeCampoField = Nothing
        Me.ClientID.zNumDecimali = 2
        Me.ClientID.zPriorita = 0
        Me.ClientID.zRsData = ""
        Me.ClientID.zTipo = GetType(String)
        '
        'Username
        '
        Me.Username.BackColor = System.Drawing.Color.Transparent
        Me.Username.Location = New System.Drawing.Point(3, 12)
        Me.Username.Name = "Username"
        Me.Username.Size = New System.Drawing.Size(175, 23)
        Me.Username.TabIndex = 114
        Me.Username.Value = ""
        Me.Username.zAllineaDx = false
        Me.Username.zCaption = "Username"
        Me.Username.zColoreBlu = false
        Me.Username.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Username.zLunLabel = 80
        Me.Username.zMaiuscolo = false
        Me.Username.zMaxDecimali = -1
        Me.Username.zMaxLength = 256
        Me.Username.zMultiLine = false
        Me.Username.zNomeCampoField = Nothing
        Me.Username.zNumDecimali = 2
        Me.Username.zPriorita = 0
        Me.Username.zRsData = ""
        Me.Username.zTipo = GetType(String)
        '
        'Partner
        '
        Me.Partner.BackColor = System.Drawing.Color.Transparent
        Me.Partner.Location = New System.Drawing.Point(15, 18)
        Me.Partner.Name = "Partner"
        Me.Partner.Size = New System.Drawing.Size(231, 42)
        Me.Partner.TabIndex = 112
        Me.Partner.Value = ""
        Me.Partner.zAllineaDx = false
        Me.Partner.zCaption = "Tipo servizio o piattaforma di invio e ricezione (1, 2, 3, ecc)"
        Me.Partner.zColoreBlu = false
        Me.Partner.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Partner.zLunLabel = 200
        Me.Partner.zMaiuscolo = true
        Me.Partner.zMaxDecimali = -1
        Me.Partner.zMaxLength = 16
        Me.Partner.zMultiLine = false
        Me.Partner.zNomeCampoField = Nothing
        Me.Partner.zNumDecimali = 2
        Me.Partner.zPriorita = 0
        Me.Partner.zRsData = ""
        Me.Partner.zTipo = GetType(String)
        '
        'optFattHtml
        '
        Me.optFattHtml.AutoSize = true
        Me.optFattHtml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optFattHtml.Location = New System.Drawing.Point(164, 84)
        Me.optFattHtml.Name = "optFattHtml"
        Me.optFattHtml.Size = New System.Drawing.Size(46, 17)
        Me.optFattHtml.TabIndex = 5
        Me.optFattHtml.TabStop = true
        Me.optFattHtml.Text = "Html"
        Me.optFattHtml.UseVisualStyleBackColor = true
        '
        'SpostaCartContabilizzate
        '
        Me.SpostaCartContabilizzate.BackColor = System.Drawing.Color.Transparent
        Me.SpostaCartContabilizzate.Location = New System.Drawing.Point(6, 22)
        Me.SpostaCartContabilizzate.Name = "SpostaCartContabilizzate"
        Me.SpostaCartContabilizzate.Size = New System.Drawing.Size(144, 41)
        Me.SpostaCartContabilizzate.TabIndex = 108
        Me.SpostaCartContabilizzate.Value = ""
        Me.SpostaCartContabilizzate.zAllineaDx = false
        Me.SpostaCartContabilizzate.zCaption = "Sposta fatture elettroniche importate in sottocartella 'Contabilizzate'"
        Me.SpostaCartContabilizzate.zColoreBlu = false
        Me.SpostaCartContabilizzate.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SpostaCartContabilizzate.zLunLabel = 75
        Me.SpostaCartContabilizzate.zMaiuscolo = false
        Me.SpostaCartContabilizzate.zMaxDecimali = -1
        Me.SpostaCartContabilizzate.zMaxLength = 4
        Me.SpostaCartContabilizzate.zMultiLine = false
        Me.SpostaCartContabilizzate.zNomeCampoField = Nothing
        Me.SpostaCartContabilizzate.zNumDecimali = 2
        Me.SpostaCartContabilizzate.zPriorita = 0
        Me.SpostaCartContabilizzate.zRsData = ""
        Me.SpostaCartContabilizzate.zTipo = GetType(Boolean)
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label15.Location = New System.Drawing.Point(3, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(190, 18)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "Visualizzazione fatture in formato:"
        Me.Label15.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'NonDataRegAuto
        '
        Me.NonDataRegAuto.BackColor = System.Drawing.Color.Transparent
        Me.NonDataRegAuto.Location = New System.Drawing.Point(6, 62)
        Me.NonDataRegAuto.Name = "NonDataRegAuto"
        Me.NonDataRegAuto.Size = New System.Drawing.Size(409, 20)
        Me.NonDataRegAuto.TabIndex = 109
        Me.NonDataRegAuto.Value = ""
        Me.NonDataRegAuto.zAllineaDx = false
        Me.NonDataRegAuto.zCaption = "Non inserisco automaticamente data registrazione in fase di importaz.fatture pass"& _ 
            "ive"
        Me.NonDataRegAuto.zColoreBlu = false
        Me.NonDataRegAuto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NonDataRegAuto.zLunLabel = 75
        Me.NonDataRegAuto.zMaiuscolo = false
        Me.NonDataRegAuto.zMaxDecimali = -1
        Me.NonDataRegAuto.zMaxLength = 4
        Me.NonDataRegAuto.zMultiLine = false
        Me.NonDataRegAuto.zNomeCampoField = Nothing
        Me.NonDataRegAuto.zNumDecimali = 2
        Me.NonDataRegAuto.zPriorita = 0
        Me.NonDataRegAuto.zRsData = ""
        Me.NonDataRegAuto.zTipo = GetType(Boolean)
        '
        'optFattPdf
        '
        Me.optFattPdf.AutoSize = true
        Me.optFattPdf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optFattPdf.Location = New System.Drawing.Point(216, 84)
        Me.optFattPdf.Name = "optFattPdf"
        Me.optFattPdf.Size = New System.Drawing.Size(41, 17)
        Me.optFattPdf.TabIndex = 6
        Me.optFattPdf.TabStop = true
        Me.optFattPdf.Text = "Pdf"
        Me.optFattPdf.UseVisualStyleBackColor = true
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Partner)
        Me.Frame1.Controls.Add(Me.PanelDocumiOpzioni)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.Location = New System.Drawing.Point(486, 88)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(430, 167)
        Me.Frame1.TabIndex = 102
        Me.Frame1.zCaption = "Servizio di invio e ricezione integrato in TalreDor"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.zSpessoreBordo = 0
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = false
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label5.Location = New System.Drawing.Point(263, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 28)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "per Selnora imposta la delega a JalroRen e scegli il tipo 2"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label3.Location = New System.Drawing.Point(156, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 30)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "se tipo servizio 1 o 2 la casella viene ignorata in quanto le cartelle sono gesti"& _ 
            "te automaticamente"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'PaIndirizzo
        '
        Me.PaIndirizzo.BackColor = System.Drawing.Color.Transparent
        Me.PaIndirizzo.Location = New System.Drawing.Point(5, 96)
        Me.PaIndirizzo.Name = "PaIndirizzo"
        Me.PaIndirizzo.Size = New System.Drawing.Size(423, 23)
        Me.PaIndirizzo.TabIndex = 93
        Me.PaIndirizzo.Value = ""
        Me.PaIndirizzo.zAllineaDx = false
        Me.PaIndirizzo.zCaption = "Indirizzo*"
        Me.PaIndirizzo.zColoreBlu = false
        Me.PaIndirizzo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PaIndirizzo.zLunLabel = 120
        Me.PaIndirizzo.zMaiuscolo = false
        Me.PaIndirizzo.zMaxDecimali = -1
        Me.PaIndirizzo.zMaxLength = 80
        Me.PaIndirizzo.zMultiLine = false
        Me.PaIndirizzo.zNomeCampoField = Nothing
        Me.PaIndirizzo.zNumDecimali = 2
        Me.PaIndirizzo.zPriorita = 0
        Me.PaIndirizzo.zRsData = ""
        Me.PaIndirizzo.zTipo = GetType(String)
        '
        'PaProv
        '
        Me.PaProv.BackColor = System.Drawing.Color.Yellow
        Me.PaProv.Location = New System.Drawing.Point(388, 144)
        Me.PaProv.Name = "PaProv"
        Me.PaProv.Size = New System.Drawing.Size(40, 23)
        Me.PaProv.TabIndex = 97
        Me.PaProv.Value = ""
        Me.PaProv.zAllineaDx = false
        Me.PaProv.zCaption = "PaProv"
        Me.PaProv.zColoreBlu = false
        Me.PaProv.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PaProv.zLunLabel = 0
        Me.PaProv.zMaiuscolo = false
        Me.PaProv.zMaxDecimali = -1
        Me.PaProv.zMaxLength = 40
        Me.PaProv.zMultiLine = false
        Me.PaProv.zNomeCampoField = Nothing
        Me.PaProv.zNumDecimali = 2
        Me.PaProv.zPriorita = 0
        Me.PaProv.zRsData = ""
        Me.PaProv.zTipo = GetType(String)
        '
        'PaCap
        '
        Me.PaCap.BackColor = System.Drawing.Color.Transparent
        Me.PaCap.Location = New System.Drawing.Point(5, 120)
        Me.PaCap.Name = "PaCap"
        Me.PaCap.Size = New System.Drawing.Size(177, 23)
        Me.PaCap.TabIndex = 95
        Me.PaCap.Value = ""
        Me.PaCap.zAllineaDx = false
        Me.PaCap.zCaption = "Cap*"
        Me.PaCap.zColoreBlu = false
        Me.PaCap.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PaCap.zLunLabel = 120
        Me.PaCap.zMaiuscolo = false
        Me.PaCap.zMaxDecimali = -1
        Me.PaCap.zMaxLength = 6
        Me.PaCap.zMultiLine = false
        Me.PaCap.zNomeCampoField = Nothing
        Me.PaCap.zNumDecimali = 2
        Me.PaCap.zPriorita = 0
        Me.PaCap.zRsData = ""
        Me.PaCap.zTipo = GetType(String)
        '
        'PaLocalita
        '
        Me.PaLocalita.BackColor = System.Drawing.Color.Transparent
        Me.PaLocalita.Location = New System.Drawing.Point(5, 144)
        Me.PaLocalita.Name = "PaLocalita"
        Me.PaLocalita.Size = New System.Drawing.Size(380, 23)
        Me.PaLocalita.TabIndex = 94
        Me.PaLocalita.Value = ""
        Me.PaLocalita.zAllineaDx = false
        Me.PaLocalita.zCaption = "Località e prov.*"
        Me.PaLocalita.zColoreBlu = false
        Me.PaLocalita.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PaLocalita.zLunLabel = 120
        Me.PaLocalita.zMaiuscolo = false
        Me.PaLocalita.zMaxDecimali = -1
        Me.PaLocalita.zMaxLength = 80
        Me.PaLocalita.zMultiLine = false
        Me.PaLocalita.zNomeCampoField = Nothing
        Me.PaLocalita.zNumDecimali = 2
        Me.PaLocalita.zPriorita = 0
        Me.PaLocalita.zRsData = ""
        Me.PaLocalita.zTipo = GetType(String)
        '
        'IscrizRea
        '
        Me.IscrizRea.BackColor = System.Drawing.Color.Transparent
        Me.IscrizRea.Location = New System.Drawing.Point(6, 258)
        Me.IscrizRea.Name = "IscrizRea"
        Me.IscrizRea.Size = New System.Drawing.Size(240, 23)
        Me.IscrizRea.TabIndex = 91
        Me.IscrizRea.Value = ""
        Me.IscrizRea.zAllineaDx = false
        Me.IscrizRea.zCaption = "Sigla provincia + N. iscrizione REA"
        Me.IscrizRea.zColoreBlu = false
        Me.IscrizRea.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.IscrizRea.zLunLabel = 170
        Me.IscrizRea.zMaiuscolo = false
        Me.IscrizRea.zMaxDecimali = -1
        Me.IscrizRea.zMaxLength = 12
        Me.IscrizRea.zMultiLine = false
        Me.IscrizRea.zNomeCampoField = Nothing
        Me.IscrizRea.zNumDecimali = 2
        Me.IscrizRea.zPriorita = 0
        Me.IscrizRea.zRsData = ""
        Me.IscrizRea.zTipo = GetType(String)
        '
        'CodFiscDatiTrasm
        '
        Me.CodFiscDatiTrasm.BackColor = System.Drawing.Color.Transparent
        Me.CodFiscDatiTrasm.Location = New System.Drawing.Point(6, 211)
        Me.CodFiscDatiTrasm.Name = "CodFiscDatiTrasm"
        Me.CodFiscDatiTrasm.Size = New System.Drawing.Size(304, 20)
        Me.CodFiscDatiTrasm.TabIndex = 98
        Me.CodFiscDatiTrasm.Value = ""
        Me.CodFiscDatiTrasm.zAllineaDx = false
        Me.CodFiscDatiTrasm.zCaption = "Cod.fiscale da inserire in 'dati trasmissione'"
        Me.CodFiscDatiTrasm.zColoreBlu = false
        Me.CodFiscDatiTrasm.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodFiscDatiTrasm.zLunLabel = 210
        Me.CodFiscDatiTrasm.zMaiuscolo = true
        Me.CodFiscDatiTrasm.zMaxDecimali = -1
        Me.CodFiscDatiTrasm.zMaxLength = 16
        Me.CodFiscDatiTrasm.zMultiLine = false
        Me.CodFiscDatiTrasm.zNomeCampoField = Nothing
        Me.CodFiscDatiTrasm.zNumDecimali = 2
        Me.CodFiscDatiTrasm.zPriorita = 0
        Me.CodFiscDatiTrasm.zRsData = ""
        Me.CodFiscDatiTrasm.zTipo = GetType(String)
        '
        'DittaInLiquidazione
        '
        Me.DittaInLiquidazione.BackColor = System.Drawing.Color.Transparent
        Me.DittaInLiquidazione.Location = New System.Drawing.Point(384, 273)
        Me.DittaInLiquidazione.Name = "DittaInLiquidazione"
        Me.DittaInLiquidazione.Size = New System.Drawing.Size(60, 37)
        Me.DittaInLiquidazione.TabIndex = 90
        Me.DittaInLiquidazione.Value = ""
        Me.DittaInLiquidazione.zAllineaDx = false
        Me.DittaInLiquidazione.zCaption = "ditta in liquidaz."
        Me.DittaInLiquidazione.zColoreBlu = false
        Me.DittaInLiquidazione.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DittaInLiquidazione.zLunLabel = 75
        Me.DittaInLiquidazione.zMaiuscolo = false
        Me.DittaInLiquidazione.zMaxDecimali = -1
        Me.DittaInLiquidazione.zMaxLength = 4
        Me.DittaInLiquidazione.zMultiLine = false
        Me.DittaInLiquidazione.zNomeCampoField = Nothing
        Me.DittaInLiquidazione.zNumDecimali = 2
        Me.DittaInLiquidazione.zPriorita = 0
        Me.DittaInLiquidazione.zRsData = ""
        Me.DittaInLiquidazione.zTipo = GetType(Boolean)
        '
        'PaRagSoc
        '
        Me.PaRagSoc.BackColor = System.Drawing.Color.Transparent
        Me.PaRagSoc.Location = New System.Drawing.Point(5, 58)
        Me.PaRagSoc.Name = "PaRagSoc"
        Me.PaRagSoc.Size = New System.Drawing.Size(423, 23)
        Me.PaRagSoc.TabIndex = 92
        Me.PaRagSoc.Value = ""
        Me.PaRagSoc.zAllineaDx = false
        Me.PaRagSoc.zCaption = "Denominazione**"
        Me.PaRagSoc.zColoreBlu = false
        Me.PaRagSoc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PaRagSoc.zLunLabel = 120
        Me.PaRagSoc.zMaiuscolo = false
        Me.PaRagSoc.zMaxDecimali = -1
        Me.PaRagSoc.zMaxLength = 80
        Me.PaRagSoc.zMultiLine = false
        Me.PaRagSoc.zNomeCampoField = Nothing
        Me.PaRagSoc.zNumDecimali = 2
        Me.PaRagSoc.zPriorita = 0
        Me.PaRagSoc.zRsData = ""
        Me.PaRagSoc.zTipo = GetType(String)
        '
        'Piva
        '
        Me.Piva.BackColor = System.Drawing.Color.Transparent
        Me.Piva.Enabled = false
        Me.Piva.Location = New System.Drawing.Point(5, 29)
        Me.Piva.Name = "Piva"
        Me.Piva.Size = New System.Drawing.Size(177, 23)
        Me.Piva.TabIndex = 83
        Me.Piva.Value = ""
        Me.Piva.zAllineaDx = false
        Me.Piva.zCaption = "Partita iva*"
        Me.Piva.zColoreBlu = false
        Me.Piva.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Piva.zLunLabel = 80
        Me.Piva.zMaiuscolo = true
        Me.Piva.zMaxDecimali = -1
        Me.Piva.zMaxLength = 16
        Me.Piva.zMultiLine = false
        Me.Piva.zNomeCampoField = Nothing
        Me.Piva.zNumDecimali = 2
        Me.Piva.zPriorita = 0
        Me.Piva.zRsData = ""
        Me.Piva.zTipo = GetType(String)
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label12.Location = New System.Drawing.Point(2, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(196, 18)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "Terzo intermediario o soggetto emittente"
        Me.Label12.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'CodFisc
        '
        Me.CodFisc.BackColor = System.Drawing.Color.Transparent
        Me.CodFisc.Enabled = false
        Me.CodFisc.Location = New System.Drawing.Point(185, 29)
        Me.CodFisc.Name = "CodFisc"
        Me.CodFisc.Size = New System.Drawing.Size(258, 23)
        Me.CodFisc.TabIndex = 84
        Me.CodFisc.Value = ""
        Me.CodFisc.zAllineaDx = false
        Me.CodFisc.zCaption = "Cod.fiscale*"
        Me.CodFisc.zColoreBlu = false
        Me.CodFisc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodFisc.zLunLabel = 80
        Me.CodFisc.zMaiuscolo = true
        Me.CodFisc.zMaxDecimali = -1
        Me.CodFisc.zMaxLength = 16
        Me.CodFisc.zMultiLine = false
        Me.CodFisc.zNomeCampoField = Nothing
        Me.CodFisc.zNumDecimali = 2
        Me.CodFisc.zPriorita = 0
        Me.CodFisc.zRsData = ""
        Me.CodFisc.zTipo = GetType(String)
        '
        'DenominazioneTerzo
        '
        Me.DenominazioneTerzo.BackColor = System.Drawing.Color.Transparent
        Me.DenominazioneTerzo.Location = New System.Drawing.Point(5, 40)
        Me.DenominazioneTerzo.Name = "DenominazioneTerzo"
        Me.DenominazioneTerzo.Size = New System.Drawing.Size(292, 20)
        Me.DenominazioneTerzo.TabIndex = 101
        Me.DenominazioneTerzo.Value = ""
        Me.DenominazioneTerzo.zAllineaDx = false
        Me.DenominazioneTerzo.zCaption = "Denominazione"
        Me.DenominazioneTerzo.zColoreBlu = false
        Me.DenominazioneTerzo.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DenominazioneTerzo.zLunLabel = 80
        Me.DenominazioneTerzo.zMaiuscolo = false
        Me.DenominazioneTerzo.zMaxDecimali = -1
        Me.DenominazioneTerzo.zMaxLength = 40
        Me.DenominazioneTerzo.zMultiLine = false
        Me.DenominazioneTerzo.zNomeCampoField = Nothing
        Me.DenominazioneTerzo.zNumDecimali = 2
        Me.DenominazioneTerzo.zPriorita = 0
        Me.DenominazioneTerzo.zRsData = ""
        Me.DenominazioneTerzo.zTipo = GetType(String)
        '
        'CapitaleSociale
        '
        Me.CapitaleSociale.BackColor = System.Drawing.Color.Transparent
        Me.CapitaleSociale.Location = New System.Drawing.Point(6, 306)
        Me.CapitaleSociale.Name = "CapitaleSociale"
        Me.CapitaleSociale.Size = New System.Drawing.Size(159, 20)
        Me.CapitaleSociale.TabIndex = 105
        Me.CapitaleSociale.Value = ""
        Me.CapitaleSociale.zAllineaDx = false
        Me.CapitaleSociale.zCaption = "Capitale sociale"
        Me.CapitaleSociale.zColoreBlu = false
        Me.CapitaleSociale.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CapitaleSociale.zLunLabel = 80
        Me.CapitaleSociale.zMaiuscolo = true
        Me.CapitaleSociale.zMaxDecimali = -1
        Me.CapitaleSociale.zMaxLength = 16
        Me.CapitaleSociale.zMultiLine = false
        Me.CapitaleSociale.zNomeCampoField = Nothing
        Me.CapitaleSociale.zNumDecimali = 2
        Me.CapitaleSociale.zPriorita = 0
        Me.CapitaleSociale.zRsData = ""
        Me.CapitaleSociale.zTipo = GetType(Decimal)
        '
        'PivaTerzo
        '
        Me.PivaTerzo.BackColor = System.Drawing.Color.Transparent
        Me.PivaTerzo.Location = New System.Drawing.Point(5, 61)
        Me.PivaTerzo.Name = "PivaTerzo"
        Me.PivaTerzo.Size = New System.Drawing.Size(204, 20)
        Me.PivaTerzo.TabIndex = 102
        Me.PivaTerzo.Value = ""
        Me.PivaTerzo.zAllineaDx = false
        Me.PivaTerzo.zCaption = "Partita Iva"
        Me.PivaTerzo.zColoreBlu = false
        Me.PivaTerzo.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.PivaTerzo.zLunLabel = 80
        Me.PivaTerzo.zMaiuscolo = false
        Me.PivaTerzo.zMaxDecimali = -1
        Me.PivaTerzo.zMaxLength = 16
        Me.PivaTerzo.zMultiLine = false
        Me.PivaTerzo.zNomeCampoField = Nothing
        Me.PivaTerzo.zNumDecimali = 2
        Me.PivaTerzo.zPriorita = 0
        Me.PivaTerzo.zRsData = ""
        Me.PivaTerzo.zTipo = GetType(String)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label11.Location = New System.Drawing.Point(250, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(193, 20)
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "obbligatorio ogni dato evidenziato con * asterisco"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CodFiscTerzo
        '
        Me.CodFiscTerzo.BackColor = System.Drawing.Color.Transparent
        Me.CodFiscTerzo.Location = New System.Drawing.Point(5, 83)
        Me.CodFiscTerzo.Name = "CodFiscTerzo"
        Me.CodFiscTerzo.Size = New System.Drawing.Size(204, 20)
        Me.CodFiscTerzo.TabIndex = 103
        Me.CodFiscTerzo.Value = ""
        Me.CodFiscTerzo.zAllineaDx = false
        Me.CodFiscTerzo.zCaption = "Cod.fiscale"
        Me.CodFiscTerzo.zColoreBlu = false
        Me.CodFiscTerzo.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodFiscTerzo.zLunLabel = 80
        Me.CodFiscTerzo.zMaiuscolo = false
        Me.CodFiscTerzo.zMaxDecimali = -1
        Me.CodFiscTerzo.zMaxLength = 16
        Me.CodFiscTerzo.zMultiLine = false
        Me.CodFiscTerzo.zNomeCampoField = Nothing
        Me.CodFiscTerzo.zNumDecimali = 2
        Me.CodFiscTerzo.zPriorita = 0
        Me.CodFiscTerzo.zRsData = ""
        Me.CodFiscTerzo.zTipo = GetType(String)
        '
        'SocioUnico
        '
        Me.SocioUnico.BackColor = System.Drawing.Color.Transparent
        Me.SocioUnico.Location = New System.Drawing.Point(181, 306)
        Me.SocioUnico.Name = "SocioUnico"
        Me.SocioUnico.Size = New System.Drawing.Size(248, 20)
        Me.SocioUnico.TabIndex = 106
        Me.SocioUnico.Value = ""
        Me.SocioUnico.zAllineaDx = false
        Me.SocioUnico.zCaption = "Socio unico (SU=socio unico  SM=più soci)"
        Me.SocioUnico.zColoreBlu = false
        Me.SocioUnico.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SocioUnico.zLunLabel = 215
        Me.SocioUnico.zMaiuscolo = true
        Me.SocioUnico.zMaxDecimali = -1
        Me.SocioUnico.zMaxLength = 16
        Me.SocioUnico.zMultiLine = false
        Me.SocioUnico.zNomeCampoField = Nothing
        Me.SocioUnico.zNumDecimali = 2
        Me.SocioUnico.zPriorita = 0
        Me.SocioUnico.zRsData = ""
        Me.SocioUnico.zTipo = GetType(String)
        '
        'SoggettoEmittente
        '
        Me.SoggettoEmittente.BackColor = System.Drawing.Color.Transparent
        Me.SoggettoEmittente.Location = New System.Drawing.Point(210, 61)
        Me.SoggettoEmittente.Name = "SoggettoEmittente"
        Me.SoggettoEmittente.Size = New System.Drawing.Size(99, 46)
        Me.SoggettoEmittente.TabIndex = 104
        Me.SoggettoEmittente.Value = ""
        Me.SoggettoEmittente.zAllineaDx = true
        Me.SoggettoEmittente.zCaption = "Soggetto emittente  (TZ=terzo)"
        Me.SoggettoEmittente.zColoreBlu = false
        Me.SoggettoEmittente.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoggettoEmittente.zLunLabel = 70
        Me.SoggettoEmittente.zMaiuscolo = false
        Me.SoggettoEmittente.zMaxDecimali = -1
        Me.SoggettoEmittente.zMaxLength = 4
        Me.SoggettoEmittente.zMultiLine = false
        Me.SoggettoEmittente.zNomeCampoField = Nothing
        Me.SoggettoEmittente.zNumDecimali = 2
        Me.SoggettoEmittente.zPriorita = 0
        Me.SoggettoEmittente.zRsData = ""
        Me.SoggettoEmittente.zTipo = GetType(String)
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.EmailMittente)
        Me.Frame2.Controls.Add(Me.TelMittente)
        Me.Frame2.Controls.Add(Me.PaRagSoc)
        Me.Frame2.Controls.Add(Me.PaIndirizzo)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.CodFisc)
        Me.Frame2.Controls.Add(Me.RegimeFiscale)
        Me.Frame2.Controls.Add(Me.SocioUnico)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.CapitaleSociale)
        Me.Frame2.Controls.Add(Me.Piva)
        Me.Frame2.Controls.Add(Me.DittaInLiquidazione)
        Me.Frame2.Controls.Add(Me.CodFiscDatiTrasm)
        Me.Frame2.Controls.Add(Me.IscrizRea)
        Me.Frame2.Controls.Add(Me.PaLocalita)
        Me.Frame2.Controls.Add(Me.PaCap)
        Me.Frame2.Controls.Add(Me.PaProv)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.Location = New System.Drawing.Point(12, 88)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(449, 332)
        Me.Frame2.TabIndex = 103
        Me.Frame2.zCaption = "Dati della ditta (cedente/prestatore)"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.zSpessoreBordo = 0
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = false
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label13.Location = New System.Drawing.Point(313, 206)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 27)
        Me.Label13.TabIndex = 120
        Me.Label13.Text = "servizio Selnora 01879020517"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label10.Location = New System.Drawing.Point(6, 242)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 17)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "dati facoltativi:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EmailMittente
        '
        Me.EmailMittente.BackColor = System.Drawing.Color.Transparent
        Me.EmailMittente.Location = New System.Drawing.Point(5, 175)
        Me.EmailMittente.Name = "EmailMittente"
        Me.EmailMittente.Size = New System.Drawing.Size(262, 23)
        Me.EmailMittente.TabIndex = 116
        Me.EmailMittente.Value = ""
        Me.EmailMittente.zAllineaDx = false
        Me.EmailMittente.zCaption = "Email"
        Me.EmailMittente.zColoreBlu = false
        Me.EmailMittente.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.EmailMittente.zLunLabel = 50
        Me.EmailMittente.zMaiuscolo = false
        Me.EmailMittente.zMaxDecimali = -1
        Me.EmailMittente.zMaxLength = 150
        Me.EmailMittente.zMultiLine = false
        Me.EmailMittente.zNomeCampoField = Nothing
        Me.EmailMittente.zNumDecimali = 2
        Me.EmailMittente.zPriorita = 0
        Me.EmailMittente.zRsData = ""
        Me.EmailMittente.zTipo = GetType(String)
        '
        'TelMittente
        '
        Me.TelMittente.BackColor = System.Drawing.Color.Transparent
        Me.TelMittente.Location = New System.Drawing.Point(273, 175)
        Me.TelMittente.Name = "TelMittente"
        Me.TelMittente.Size = New System.Drawing.Size(155, 23)
        Me.TelMittente.TabIndex = 118
        Me.TelMittente.Value = ""
        Me.TelMittente.zAllineaDx = false
        Me.TelMittente.zCaption = "Telefono"
        Me.TelMittente.zColoreBlu = false
        Me.TelMittente.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TelMittente.zLunLabel = 65
        Me.TelMittente.zMaiuscolo = false
        Me.TelMittente.zMaxDecimali = -1
        Me.TelMittente.zMaxLength = 150
        Me.TelMittente.zMultiLine = false
        Me.TelMittente.zNomeCampoField = Nothing
        Me.TelMittente.zNumDecimali = 2
        Me.TelMittente.zPriorita = 0
        Me.TelMittente.zRsData = ""
        Me.TelMittente.zTipo = GetType(String)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label8.Location = New System.Drawing.Point(120, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(318, 20)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "** ragione sociale, denominazione ditta, ovvero nome e cognome"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RegimeFiscale
        '
        Me.RegimeFiscale.BackColor = System.Drawing.Color.Transparent
        Me.RegimeFiscale.Location = New System.Drawing.Point(6, 281)
        Me.RegimeFiscale.Name = "RegimeFiscale"
        Me.RegimeFiscale.Size = New System.Drawing.Size(361, 20)
        Me.RegimeFiscale.TabIndex = 115
        Me.RegimeFiscale.Value = ""
        Me.RegimeFiscale.zAllineaDx = false
        Me.RegimeFiscale.zCaption = "RegimeFiscale"
        Me.RegimeFiscale.zColoreBlu = false
        Me.RegimeFiscale.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.RegimeFiscale.zEsceAncheSeNonEsiste = true
        Me.RegimeFiscale.zEventoBinocolo = false
        Me.RegimeFiscale.zINIfile = ""
        Me.RegimeFiscale.zLunCod = 35
        Me.RegimeFiscale.zLunLabel = 80
        Me.RegimeFiscale.zMaiuscolo = true
        Me.RegimeFiscale.zMaxLength = 32767
        Me.RegimeFiscale.zNomeCampoDescr = "Descrizione"
        Me.RegimeFiscale.zNomeCampoDescr1 = ""
        Me.RegimeFiscale.zNomeCampoField = ""
        Me.RegimeFiscale.zNomeCampoIngresso = "Cod"
        Me.RegimeFiscale.zObbligatorio = false
        Me.RegimeFiscale.zOrderBy = "Cod"
        Me.RegimeFiscale.zOrdineDescrescente = false
        Me.RegimeFiscale.zPriorita = 0
        Me.RegimeFiscale.zRecordSource = "select * from PA_RegimeFiscale"
        Me.RegimeFiscale.zRsData = ""
        Me.RegimeFiscale.zSt = Nothing
        Me.RegimeFiscale.zTipo = GetType(String)
        Me.RegimeFiscale.zTitolo = "Ricerca Ritenute"
        Me.RegimeFiscale.zTrePt = false
        '
        'NomenclaturaAe
        '
        Me.NomenclaturaAe.BackColor = System.Drawing.Color.Transparent
        Me.NomenclaturaAe.Location = New System.Drawing.Point(12, 16)
        Me.NomenclaturaAe.Name = "NomenclaturaAe"
        Me.NomenclaturaAe.Size = New System.Drawing.Size(150, 20)
        Me.NomenclaturaAe.TabIndex = 115
        Me.NomenclaturaAe.Value = ""
        Me.NomenclaturaAe.zAllineaDx = false
        Me.NomenclaturaAe.zCaption = "nomenclatura AE"
        Me.NomenclaturaAe.zColoreBlu = false
        Me.NomenclaturaAe.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NomenclaturaAe.zLunLabel = 100
        Me.NomenclaturaAe.zMaiuscolo = false
        Me.NomenclaturaAe.zMaxDecimali = -1
        Me.NomenclaturaAe.zMaxLength = 32767
        Me.NomenclaturaAe.zMultiLine = false
        Me.NomenclaturaAe.zNomeCampoField = Nothing
        Me.NomenclaturaAe.zNumDecimali = 2
        Me.NomenclaturaAe.zPriorita = 0
        Me.NomenclaturaAe.zRsData = ""
        Me.NomenclaturaAe.zTipo = GetType(Boolean)
        '
        'EscludoRIgheDescrittive
        '
        Me.EscludoRIgheDescrittive.BackColor = System.Drawing.Color.Transparent
        Me.EscludoRIgheDescrittive.Location = New System.Drawing.Point(12, 70)
        Me.EscludoRIgheDescrittive.Name = "EscludoRIgheDescrittive"
        Me.EscludoRIgheDescrittive.Size = New System.Drawing.Size(150, 20)
        Me.EscludoRIgheDescrittive.TabIndex = 114
        Me.EscludoRIgheDescrittive.Value = ""
        Me.EscludoRIgheDescrittive.zAllineaDx = false
        Me.EscludoRIgheDescrittive.zCaption = "escludo righe descrittive"
        Me.EscludoRIgheDescrittive.zColoreBlu = false
        Me.EscludoRIgheDescrittive.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.EscludoRIgheDescrittive.zLunLabel = 100
        Me.EscludoRIgheDescrittive.zMaiuscolo = false
        Me.EscludoRIgheDescrittive.zMaxDecimali = -1
        Me.EscludoRIgheDescrittive.zMaxLength = 32767
        Me.EscludoRIgheDescrittive.zMultiLine = false
        Me.EscludoRIgheDescrittive.zNomeCampoField = Nothing
        Me.EscludoRIgheDescrittive.zNumDecimali = 2
        Me.EscludoRIgheDescrittive.zPriorita = 0
        Me.EscludoRIgheDescrittive.zRsData = ""
        Me.EscludoRIgheDescrittive.zTipo = GetType(Boolean)
        '
        'No1310
        '
        Me.No1310.BackColor = System.Drawing.Color.Transparent
        Me.No1310.Location = New System.Drawing.Point(12, 87)
        Me.No1310.Name = "No1310"
        Me.No1310.Size = New System.Drawing.Size(110, 20)
        Me.No1310.TabIndex = 113
        Me.No1310.Value = ""
        Me.No1310.zAllineaDx = false
        Me.No1310.zCaption = "no ritorno a capo"
        Me.No1310.zColoreBlu = false
        Me.No1310.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.No1310.zLunLabel = 100
        Me.No1310.zMaiuscolo = false
        Me.No1310.zMaxDecimali = -1
        Me.No1310.zMaxLength = 32767
        Me.No1310.zMultiLine = false
        Me.No1310.zNomeCampoField = Nothing
        Me.No1310.zNumDecimali = 2
        Me.No1310.zPriorita = 0
        Me.No1310.zRsData = ""
        Me.No1310.zTipo = GetType(Boolean)
        '
        'NoNumDataNelNomeFile
        '
        Me.NoNumDataNelNomeFile.BackColor = System.Drawing.Color.Transparent
        Me.NoNumDataNelNomeFile.Location = New System.Drawing.Point(12, 32)
        Me.NoNumDataNelNomeFile.Name = "NoNumDataNelNomeFile"
        Me.NoNumDataNelNomeFile.Size = New System.Drawing.Size(167, 20)
        Me.NoNumDataNelNomeFile.TabIndex = 112
        Me.NoNumDataNelNomeFile.Value = ""
        Me.NoNumDataNelNomeFile.zAllineaDx = false
        Me.NoNumDataNelNomeFile.zCaption = "no numero e data nel nome file"
        Me.NoNumDataNelNomeFile.zColoreBlu = false
        Me.NoNumDataNelNomeFile.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NoNumDataNelNomeFile.zLunLabel = 100
        Me.NoNumDataNelNomeFile.zMaiuscolo = false
        Me.NoNumDataNelNomeFile.zMaxDecimali = -1
        Me.NoNumDataNelNomeFile.zMaxLength = 32767
        Me.NoNumDataNelNomeFile.zMultiLine = false
        Me.NoNumDataNelNomeFile.zNomeCampoField = Nothing
        Me.NoNumDataNelNomeFile.zNumDecimali = 2
        Me.NoNumDataNelNomeFile.zPriorita = 0
        Me.NoNumDataNelNomeFile.zRsData = ""
        Me.NoNumDataNelNomeFile.zTipo = GetType(Boolean)
        '
        'PSalvaImpostazioni
        '
        Me.PSalvaImpostazioni.AutoSize = true
        Me.PSalvaImpostazioni.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PSalvaImpostazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Bold)
        Me.PSalvaImpostazioni.ForeColor = System.Drawing.Color.Blue
        Me.PSalvaImpostazioni.Image = CType(resources.GetObject("PSalvaImpostazioni.Image"),System.Drawing.Image)
        Me.PSalvaImpostazioni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PSalvaImpostazioni.Location = New System.Drawing.Point(370, 540)
        Me.PSalvaImpostazioni.Name = "PSalvaImpostazioni"
        Me.PSalvaImpostazioni.Size = New System.Drawing.Size(187, 33)
        Me.PSalvaImpostazioni.TabIndex = 104
        Me.PSalvaImpostazioni.Text = "Salva impostazioni"
        Me.PSalvaImpostazioni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PSalvaImpostazioni.UseVisualStyleBackColor = true
        Me.PSalvaImpostazioni.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.PSalvaImpostazioni.zTred = false
        '
        'LabelMultiLineInfoFatXml
        '
        Me.LabelMultiLineInfoFatXml.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLineInfoFatXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LabelMultiLineInfoFatXml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMultiLineInfoFatXml.Location = New System.Drawing.Point(64, 12)
        Me.LabelMultiLineInfoFatXml.Name = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.Size = New System.Drawing.Size(807, 65)
        Me.LabelMultiLineInfoFatXml.TabIndex = 126
        Me.LabelMultiLineInfoFatXml.TabStop = false
        Me.LabelMultiLineInfoFatXml.zBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.LabelMultiLineInfoFatXml.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.LabelMultiLineInfoFatXml.zText = "LabelMultiLineInfoFatXml"
        Me.LabelMultiLineInfoFatXml.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame3.Controls.Add(Me.VisualizzoSdi)
        Me.Frame3.Controls.Add(Me.OpenSSL)
        Me.Frame3.Controls.Add(Me.optFattHtml)
        Me.Frame3.Controls.Add(Me.SpostaCartContabilizzate)
        Me.Frame3.Controls.Add(Me.Label15)
        Me.Frame3.Controls.Add(Me.NonDataRegAuto)
        Me.Frame3.Controls.Add(Me.optFattPdf)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.Location = New System.Drawing.Point(486, 260)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(430, 128)
        Me.Frame3.TabIndex = 127
        Me.Frame3.zCaption = "Importazione fatture elettroniche attive e passive"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.zSpessoreBordo = 0
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = false
        '
        'VisualizzoSdi
        '
        Me.VisualizzoSdi.BackColor = System.Drawing.Color.Transparent
        Me.VisualizzoSdi.Location = New System.Drawing.Point(266, 84)
        Me.VisualizzoSdi.Name = "VisualizzoSdi"
        Me.VisualizzoSdi.Size = New System.Drawing.Size(94, 18)
        Me.VisualizzoSdi.TabIndex = 121
        Me.VisualizzoSdi.Value = ""
        Me.VisualizzoSdi.zAllineaDx = false
        Me.VisualizzoSdi.zCaption = "in formato SDI"
        Me.VisualizzoSdi.zColoreBlu = false
        Me.VisualizzoSdi.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.VisualizzoSdi.zLunLabel = 100
        Me.VisualizzoSdi.zMaiuscolo = false
        Me.VisualizzoSdi.zMaxDecimali = -1
        Me.VisualizzoSdi.zMaxLength = 32767
        Me.VisualizzoSdi.zMultiLine = false
        Me.VisualizzoSdi.zNomeCampoField = Nothing
        Me.VisualizzoSdi.zNumDecimali = 2
        Me.VisualizzoSdi.zPriorita = 0
        Me.VisualizzoSdi.zRsData = ""
        Me.VisualizzoSdi.zTipo = GetType(Boolean)
        '
        'OpenSSL
        '
        Me.OpenSSL.BackColor = System.Drawing.Color.Transparent
        Me.OpenSSL.Location = New System.Drawing.Point(6, 105)
        Me.OpenSSL.Name = "OpenSSL"
        Me.OpenSSL.Size = New System.Drawing.Size(204, 20)
        Me.OpenSSL.TabIndex = 119
        Me.OpenSSL.Value = ""
        Me.OpenSSL.zAllineaDx = false
        Me.OpenSSL.zCaption = "uso openssl in estrazione xml da p7m"
        Me.OpenSSL.zColoreBlu = false
        Me.OpenSSL.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.OpenSSL.zLunLabel = 75
        Me.OpenSSL.zMaiuscolo = false
        Me.OpenSSL.zMaxDecimali = -1
        Me.OpenSSL.zMaxLength = 4
        Me.OpenSSL.zMultiLine = false
        Me.OpenSSL.zNomeCampoField = Nothing
        Me.OpenSSL.zNumDecimali = 2
        Me.OpenSSL.zPriorita = 0
        Me.OpenSSL.zRsData = ""
        Me.OpenSSL.zTipo = GetType(Boolean)
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame4.Controls.Add(Me.Label12)
        Me.Frame4.Controls.Add(Me.DenominazioneTerzo)
        Me.Frame4.Controls.Add(Me.PivaTerzo)
        Me.Frame4.Controls.Add(Me.CodFiscTerzo)
        Me.Frame4.Controls.Add(Me.SoggettoEmittente)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame4.Location = New System.Drawing.Point(13, 424)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(449, 112)
        Me.Frame4.TabIndex = 128
        Me.Frame4.zCaption = "Impostazioni per alcune piattaforme di invio fatture elettroniche"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame4.zSpessoreBordo = 0
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = false
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Frame5.Controls.Add(Me.Label9)
        Me.Frame5.Controls.Add(Me.CodiceTipoPredef)
        Me.Frame5.Controls.Add(Me.XmlMinuscolo)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Controls.Add(Me.NoNumDataNelNomeFile)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.EscludoRIgheDescrittive)
        Me.Frame5.Controls.Add(Me.NomenclaturaAe)
        Me.Frame5.Controls.Add(Me.No1310)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame5.Location = New System.Drawing.Point(486, 392)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(432, 144)
        Me.Frame5.TabIndex = 129
        Me.Frame5.zCaption = "Impostazioni file xml"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame5.zSpessoreBordo = 0
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = false
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label9.Location = New System.Drawing.Point(165, 110)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(244, 27)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "se non impostato nella casella 'codicetipo' viene inserito il vaolre ""Cod."""
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'CodiceTipoPredef
        '
        Me.CodiceTipoPredef.BackColor = System.Drawing.Color.Transparent
        Me.CodiceTipoPredef.Location = New System.Drawing.Point(12, 113)
        Me.CodiceTipoPredef.Name = "CodiceTipoPredef"
        Me.CodiceTipoPredef.Size = New System.Drawing.Size(153, 21)
        Me.CodiceTipoPredef.TabIndex = 125
        Me.CodiceTipoPredef.Value = ""
        Me.CodiceTipoPredef.zAllineaDx = false
        Me.CodiceTipoPredef.zCaption = "CodiceTipoPredef"
        Me.CodiceTipoPredef.zColoreBlu = false
        Me.CodiceTipoPredef.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodiceTipoPredef.zLunLabel = 60
        Me.CodiceTipoPredef.zMaiuscolo = false
        Me.CodiceTipoPredef.zMaxDecimali = -1
        Me.CodiceTipoPredef.zMaxLength = 150
        Me.CodiceTipoPredef.zMultiLine = false
        Me.CodiceTipoPredef.zNomeCampoField = Nothing
        Me.CodiceTipoPredef.zNumDecimali = 2
        Me.CodiceTipoPredef.zPriorita = 0
        Me.CodiceTipoPredef.zRsData = ""
        Me.CodiceTipoPredef.zTipo = GetType(String)
        '
        'XmlMinuscolo
        '
        Me.XmlMinuscolo.BackColor = System.Drawing.Color.Transparent
        Me.XmlMinuscolo.Location = New System.Drawing.Point(12, 50)
        Me.XmlMinuscolo.Name = "XmlMinuscolo"
        Me.XmlMinuscolo.Size = New System.Drawing.Size(236, 20)
        Me.XmlMinuscolo.TabIndex = 124
        Me.XmlMinuscolo.Value = ""
        Me.XmlMinuscolo.zAllineaDx = false
        Me.XmlMinuscolo.zCaption = "Estensione XML in minuscolo"
        Me.XmlMinuscolo.zColoreBlu = false
        Me.XmlMinuscolo.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.XmlMinuscolo.zLunLabel = 100
        Me.XmlMinuscolo.zMaiuscolo = false
        Me.XmlMinuscolo.zMaxDecimali = -1
        Me.XmlMinuscolo.zMaxLength = 32767
        Me.XmlMinuscolo.zMultiLine = false
        Me.XmlMinuscolo.zNomeCampoField = Nothing
        Me.XmlMinuscolo.zNumDecimali = 2
        Me.XmlMinuscolo.zPriorita = 0
        Me.XmlMinuscolo.zRsData = ""
        Me.XmlMinuscolo.zTipo = GetType(Boolean)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label6.Location = New System.Drawing.Point(145, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(244, 34)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "per alcuni portali a pagamento è necessario che le due caselle a fianco siano sel"& _ 
            "ezionate"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label2.Location = New System.Drawing.Point(185, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 43)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "In caso si utilizzi la PEC , il portale o alcuni portali a pagamento è necessario "& _ 
            "che le due caselle a fianco siano selezionate"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(40, 40)
        Me.McHelp1.TabIndex = 130
        Me.McHelp1.TabStop = false
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = "FeImpostaz.aspx"
        '
        'ImpostazioniFattElett
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(929, 576)
        Me.Controls.Add(Me.PSalvaImpostazioni)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.LabelMultiLineInfoFatXml)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "ImpostazioniFattElett"
        Me.Text = "Impostazioni fattura elettronica"
        Me.PanelDocumiOpzioni.ResumeLayout(false)
        Me.PanelDocumiOpzioni.PerformLayout
        Me.Frame1.ResumeLayout(false)
        Me.Frame2.ResumeLayout(false)
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.Frame4.ResumeLayout(false)
        Me.Frame5.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents optFattHtml As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As BrariZa.Label
    Friend WithEvents optFattPdf As System.Windows.Forms.RadioButton
    Friend WithEvents NonDataRegAuto As BrariZa.iDatiText
    Friend WithEvents SpostaCartContabilizzate As BrariZa.iDatiText
    Friend WithEvents Partner As BrariZa.iDatiText
    Friend WithEvents ClientID As BrariZa.iDatiText
    Friend WithEvents Username As BrariZa.iDatiText
    Friend WithEvents PanelDocumiOpzioni As System.Windows.Forms.Panel
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents PaIndirizzo As BrariZa.iDatiText
    Friend WithEvents PaProv As BrariZa.iDatiText
    Friend WithEvents PaCap As BrariZa.iDatiText
    Friend WithEvents PaLocalita As BrariZa.iDatiText
    Friend WithEvents IscrizRea As BrariZa.iDatiText
    Friend WithEvents CodFiscDatiTrasm As BrariZa.iDatiText
    Friend WithEvents DittaInLiquidazione As BrariZa.iDatiText
    Friend WithEvents PaRagSoc As BrariZa.iDatiText
    Friend WithEvents Piva As BrariZa.iDatiText
    Friend WithEvents Label12 As BrariZa.Label
    Friend WithEvents CodFisc As BrariZa.iDatiText
    Friend WithEvents DenominazioneTerzo As BrariZa.iDatiText
    Friend WithEvents CapitaleSociale As BrariZa.iDatiText
    Friend WithEvents PivaTerzo As BrariZa.iDatiText
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CodFiscTerzo As BrariZa.iDatiText
    Friend WithEvents SocioUnico As BrariZa.iDatiText
    Friend WithEvents SoggettoEmittente As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents PSalvaImpostazioni As BrariZa.Bottone
    Friend WithEvents Demo As BrariZa.iDatiText
    Friend WithEvents pAttivaModalitaDemo As System.Windows.Forms.Button
    Friend WithEvents NomenclaturaAe As BrariZa.iDatiText
    Friend WithEvents EscludoRIgheDescrittive As BrariZa.iDatiText
    Friend WithEvents No1310 As BrariZa.iDatiText
    Friend WithEvents NoNumDataNelNomeFile As BrariZa.iDatiText
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents LabelMultiLineInfoFatXml As BrariZa.LabelMultiLine
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents RegimeFiscale As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents EmailMittente As BrariZa.iDatiText
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents XmlMinuscolo As BrariZa.iDatiText
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenSSL As BrariZa.iDatiText
    Friend WithEvents TelMittente As BrariZa.iDatiText
    Friend WithEvents Label9 As BrariZa.Label
    Friend WithEvents CodiceTipoPredef As BrariZa.iDatiText
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents VisualizzoSdi As BrariZa.iDatiText

End Class
