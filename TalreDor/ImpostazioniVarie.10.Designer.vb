Partial Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    ' Creates every control of the form, places and sets up the settings page (McTabPage2 and its tabs),
    ' then hands over to InitializeComponentPart4 and InitializeComponentPart5, which set up the other pages and end the layout.
    ' Every value shown here is read from and written to the INIfile table by the form code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.McTab1 = New BrariZa.McTab()
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage2 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage3 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage4 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage5 = New BrariZa.McTabPage(Me.components)
        Me.McTabPage6 = New BrariZa.McTabPage(Me.components)
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Frame2 = New BrariZa.Frame()
        Me.AnnoX = New BrariZa.Rt()
        Me.AnnoPredef = New BrariZa.iDatiText()
        Me.UgualeAnnoSolare = New BrariZa.iDatiText()
        Me.LabelUnico = New BrariZa.LabelMultiLine()
        Me.PSalvaImpostazioni = New BrariZa.Bottone(Me.components)
        Me.McTab2 = New BrariZa.McTab()
        Me.TabDatiDitta = New BrariZa.McTabPage(Me.components)
        Me.TabDatiVarie = New BrariZa.McTabPage(Me.components)
        Me.TabDatiFattElettr = New BrariZa.McTabPage(Me.components)
        Me.TabDatiCU = New BrariZa.McTabPage(Me.components)
        Me.DatiDitta = New BrariZa.iDatiText()
        Me.CodFisc = New BrariZa.iDatiText()
        Me.Piva = New BrariZa.iDatiText()
        Me.CodAttivita = New BrariZa.iDatiText()
        Me.CodFiscDatiTrasm = New BrariZa.iDatiText()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.OptMensile = New System.Windows.Forms.RadioButton()
        Me.OptTrimestrale = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.OptOrdinaria = New System.Windows.Forms.RadioButton()
        Me.OptSemplificata = New System.Windows.Forms.RadioButton()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.OptRivaUnico = New System.Windows.Forms.RadioButton()
        Me.OptRivaSingoli = New System.Windows.Forms.RadioButton()
        Me.RegimeDiCassa = New BrariZa.iDatiText()
        Me.DtInizioRegimeDiCassa = New BrariZa.iDatiText()
        Me.ProRata = New BrariZa.iDatiText()
        Me.PercProRata = New BrariZa.iDatiText()
        Me.IvaPerCassa = New BrariZa.iDatiText()
        Me.IvaAutotrasportatori = New BrariZa.iDatiText()
        Me.Frame11 = New BrariZa.Frame()
        Me.PaRagSoc = New BrariZa.iDatiText()
        Me.PaIndirizzo = New BrariZa.iDatiText()
        Me.PaCap = New BrariZa.iDatiText()
        Me.PaLocalita = New BrariZa.iDatiText()
        Me.PaProv = New BrariZa.iDatiText()
        Me.PaNazioneCed = New BrariZa.Rt()
        Me.IscrizRea = New BrariZa.iDatiText()
        Me.RegimeFiscale = New BrariZa.Rt()
        Me.CapitaleSociale = New BrariZa.iDatiText()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SocioUnico = New BrariZa.iDatiText()
        Me.DittaInLiquidazione = New BrariZa.iDatiText()
        Me.Frame13 = New BrariZa.Frame()
        Me.DenominazioneTerzo = New BrariZa.iDatiText()
        Me.PivaTerzo = New BrariZa.iDatiText()
        Me.CodFiscTerzo = New BrariZa.iDatiText()
        Me.SoggettoEmittente = New BrariZa.iDatiText()
        Me.CodFiscIntermediario = New BrariZa.iDatiText()
        Me.CodFiscDichiarante = New BrariZa.iDatiText()
        Me.ClPr = New BrariZa.iDatiText()
        Me.Contenitori = New BrariZa.iDatiText()
        Me.Magazzini = New BrariZa.iDatiText()
        Me.CkNoDescrScad = New BrariZa.iDatiText()
        Me.DtConsPrevInColonna = New BrariZa.iDatiText()
        Me.NoSegnalazDatiTrasp = New BrariZa.iDatiText()
        Me.NonSegnaloSeRigaHaScaricatoOrdine = New BrariZa.iDatiText()
        Me.VisualizzoPanelUmx = New BrariZa.iDatiText()
        Me.NuoveFunzioniCespiti = New BrariZa.iDatiText()
        Me.UnaCartellaPerAnno = New BrariZa.iDatiText()
        Me.DataStampa = New BrariZa.iDatiText()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.TipoDocPerSegnaDdtFatt = New BrariZa.Rt()
        Me.UtenteFunzioniPersonalizzate = New BrariZa.iDatiText()
        Me.ByteFattXmlNelDB = New BrariZa.iDatiText()
        Me.ckAtivaAggiornaByteFattXml = New System.Windows.Forms.CheckBox()
        Me.pAggiornaByteFattXml = New System.Windows.Forms.Button()
        Me.ByteFilesImmaginiNelDb = New BrariZa.iDatiText()
        Me.pAggiornaByteImmagini = New System.Windows.Forms.Button()
        Me.PanelWeldefen = New System.Windows.Forms.Panel()
        Me.NomenclaturaAe = New BrariZa.iDatiText()
        Me.No1310 = New BrariZa.iDatiText()
        Me.EscludoRIgheDescrittive = New BrariZa.iDatiText()
        Me.NoNumDataNelNomeFile = New BrariZa.iDatiText()
        Me.XmlMinuscolo = New BrariZa.iDatiText()
        Me.NoDatiDdtSeTd01 = New BrariZa.iDatiText()
        Me.VisXmlFuori = New BrariZa.iDatiText()
        Me.NoRefreshFattureInviateAutomatico = New BrariZa.iDatiText()
        Me.VisualizzoSdi = New BrariZa.iDatiText()
        Me.OpenSSL = New BrariZa.iDatiText()
        Me.SpostaCartContabilizzate = New BrariZa.iDatiText()
        Me.NonDataRegAuto = New BrariZa.iDatiText()
        Me.CodNuoviSoggettiUgualeRifAmm = New BrariZa.iDatiText()
        Me.ImportMassivaDefinitiva = New BrariZa.iDatiText()
        Me.UsoCodIvaPredefPerImportXml = New BrariZa.iDatiText()
        Me.UsoCodIvaPredefPerImportXmlRicevute = New BrariZa.iDatiText()
        Me.NoAggiornoAutoApprFattXmlEmesse = New BrariZa.iDatiText()
        Me.EmailMittente = New BrariZa.iDatiText()
        Me.TelMittente = New BrariZa.iDatiText()
        Me.CodiceTipoPredef = New BrariZa.iDatiText()
        Me.EmailDesktopMittente = New BrariZa.iDatiText()
        Me.optFattHtml = New System.Windows.Forms.RadioButton()
        Me.optFattPdf = New System.Windows.Forms.RadioButton()
        Me.Frame14 = New BrariZa.Frame()
        Me.Partner = New BrariZa.iDatiText()
        Me.Label22 = New BrariZa.Label(Me.components)
        Me.ClientID = New BrariZa.iDatiText()
        Me.Username = New BrariZa.iDatiText()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.Demo = New BrariZa.iDatiText()
        Me.PanelUnipol = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.SftpIP = New BrariZa.iDatiText()
        Me.SftpUserName = New BrariZa.iDatiText()
        Me.Label34 = New BrariZa.Label(Me.components)
        Me.SftpPassword = New System.Windows.Forms.TextBox()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CuCodFiscSostituto = New BrariZa.iDatiText()
        Me.CuDenominazione = New BrariZa.iDatiText()
        Me.CuCognome = New BrariZa.iDatiText()
        Me.CuNome = New BrariZa.iDatiText()
        Me.CuIndirizzoLocSostituto = New BrariZa.iDatiText()
        Me.CuCapSostituto = New BrariZa.iDatiText()
        Me.CuComuneSostituto = New BrariZa.iDatiText()
        Me.CuProvSostituto = New BrariZa.iDatiText()
        Me.CuCodAttivita = New BrariZa.iDatiText()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CuCodFiscFornitore = New BrariZa.iDatiText()
        Me.CuCodFiscIntermediario = New BrariZa.iDatiText()
        Me.CuCodFiscDichiarante = New BrariZa.iDatiText()
        Me.CuCodFiscRappresentante = New BrariZa.iDatiText()
        Me.CuCodiceCaricaRappresentante = New BrariZa.iDatiText()
        Me.CuCognomeRappresentante = New BrariZa.iDatiText()
        Me.CuNomeRappresentante = New BrariZa.iDatiText()
        Me.AaArticolo = New BrariZa.Rt()
        Me.AggiornaAnteprima = New System.Windows.Forms.Button()
        Me.AltroInt = New BrariZa.iDatiText()
        Me.AltroIntXX = New BrariZa.iDatiText()
        Me.AnnoY = New BrariZa.Rt()
        Me.AnnoZ = New BrariZa.Rt()
        Me.CodFiscInt = New BrariZa.iDatiText()
        Me.CodFiscIntXX = New BrariZa.iDatiText()
        Me.ConteggioRecordRimanenti = New BrariZa.iDatiText()
        Me.DaArticolo = New BrariZa.Rt()
        Me.DatiDittaInt = New BrariZa.iDatiText()
        Me.DatiDittaIntXX = New BrariZa.iDatiText()
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame3 = New BrariZa.Frame()
        Me.Frame4 = New BrariZa.Frame()
        Me.Frame5 = New BrariZa.Frame()
        Me.Frame6 = New BrariZa.Frame()
        Me.Frame7 = New BrariZa.Frame()
        Me.Frame8 = New BrariZa.Frame()
        Me.Frame9 = New BrariZa.Frame()
        Me.GrigliaImm = New BrariZa.GrigliaX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New BrariZa.Label(Me.components)
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New BrariZa.Label(Me.components)
        Me.Label15 = New BrariZa.Label(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New BrariZa.Label(Me.components)
        Me.Label18 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New BrariZa.Label(Me.components)
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label35 = New BrariZa.Label(Me.components)
        Me.Label36 = New BrariZa.Label(Me.components)
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LabelAvanzamento = New BrariZa.Label(Me.components)
        Me.LabelElencoCausali = New BrariZa.LabelMultiLine()
        Me.LabelID = New BrariZa.Label(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine3 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine4 = New BrariZa.LabelMultiLine()
        Me.LabelNomeFile = New BrariZa.Label(Me.components)
        Me.LabelPathCompleto = New BrariZa.Label(Me.components)
        Me.McHelp3 = New BrariZa.McHelp()
        Me.McHelp7 = New BrariZa.McHelp()
        Me.OptDefinitiva = New System.Windows.Forms.RadioButton()
        Me.OptSimulata = New System.Windows.Forms.RadioButton()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.P2 = New System.Windows.Forms.PictureBox()
        Me.P3 = New System.Windows.Forms.PictureBox()
        Me.PEliminaAnno = New BrariZa.Bottone(Me.components)
        Me.PEliminaRegistrazioniContabili = New BrariZa.Bottone(Me.components)
        Me.PEliminaTutteLeLiquidazioni = New BrariZa.Bottone(Me.components)
        Me.PSalvaIntestazDocumenti = New BrariZa.Bottone(Me.components)
        Me.PeliminaDitta = New BrariZa.Bottone(Me.components)
        Me.PivaInt = New BrariZa.iDatiText()
        Me.PivaIntXX = New BrariZa.iDatiText()
        Me.ReportNonEliminate = New BrariZa.iDatiText()
        Me.SoloAnno = New BrariZa.iDatiText()
        Me.Tab0 = New System.Windows.Forms.TabPage()
        Me.Tab1 = New System.Windows.Forms.TabPage()
        Me.TabControlImmagini = New System.Windows.Forms.TabControl()
        Me.TutteLeReg = New System.Windows.Forms.Button()
        Me.pCreaImm = New System.Windows.Forms.Button()
        Me.pEliminaImmagine = New System.Windows.Forms.Button()
        Me.pEliminaRegistrazioni = New BrariZa.Bottone(Me.components)
        Me.pInserisciNuovaImm = New System.Windows.Forms.Button()
        Me.pRefreshGrigliaImm = New System.Windows.Forms.Button()
        Me.pSalvaImmagineSemplice = New System.Windows.Forms.Button()
        Me.pScaricaImmagine = New System.Windows.Forms.Button()
        Me.McTab1.SuspendLayout()
        Me.McTabPage2.SuspendLayout()
        Me.McTabPage3.SuspendLayout()
        Me.McTabPage4.SuspendLayout()
        Me.McTabPage6.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.McTab2.SuspendLayout()
        Me.TabDatiDitta.SuspendLayout()
        Me.TabDatiVarie.SuspendLayout()
        Me.TabDatiFattElettr.SuspendLayout()
        Me.TabDatiCU.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.PanelUnipol.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Tab0.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.TabControlImmagini.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'McTab1
        Me.McTab1.Controls.Add(Me.McTabPage1)
        Me.McTab1.Controls.Add(Me.McTabPage2)
        Me.McTab1.Controls.Add(Me.McTabPage3)
        Me.McTab1.Controls.Add(Me.McTabPage4)
        Me.McTab1.Controls.Add(Me.McTabPage5)
        Me.McTab1.Controls.Add(Me.McTabPage6)
        Me.McTab1.zPages.AddRange(New BrariZa.McTabPage() {Me.McTabPage1, Me.McTabPage2, Me.McTabPage3, Me.McTabPage4, Me.McTabPage5, Me.McTabPage6})
        Me.McTab1.Location = New System.Drawing.Point(0, 0)
        Me.McTab1.Name = "McTab1"
        Me.McTab1.Size = New System.Drawing.Size(962, 670)
        Me.McTab1.TabIndex = 0
        Me.McTab1.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab1.zAlign = System.Windows.Forms.TabAlignment.Top
        'McTabPage2
        Me.McTabPage2.Controls.Add(Me.McHelp2)
        Me.McTabPage2.Controls.Add(Me.Frame2)
        Me.McTabPage2.Controls.Add(Me.PSalvaImpostazioni)
        Me.McTabPage2.Controls.Add(Me.McTab2)
        Me.McTabPage2.Location = New System.Drawing.Point(2, 75)
        Me.McTabPage2.Name = "McTabPage2"
        Me.McTabPage2.Size = New System.Drawing.Size(958, 593)
        Me.McTabPage2.TabIndex = 1
        Me.McTabPage2.zText = "Impostazioni ditta"
        'Frame2
        Me.Frame2.Controls.Add(Me.AnnoX)
        Me.Frame2.Controls.Add(Me.AnnoPredef)
        Me.Frame2.Controls.Add(Me.UgualeAnnoSolare)
        Me.Frame2.Controls.Add(Me.LabelUnico)
        Me.Frame2.Location = New System.Drawing.Point(6, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(740, 60)
        Me.Frame2.TabIndex = 2
        Me.Frame2.zCaption = "Anno"
        'AnnoX
        Me.AnnoX.Location = New System.Drawing.Point(6, 6)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(150, 23)
        Me.AnnoX.TabIndex = 3
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 50
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zTipo = GetType(Short)
        'AnnoPredef
        Me.AnnoPredef.Location = New System.Drawing.Point(164, 6)
        Me.AnnoPredef.Name = "AnnoPredef"
        Me.AnnoPredef.Size = New System.Drawing.Size(160, 23)
        Me.AnnoPredef.TabIndex = 4
        Me.AnnoPredef.zCaption = "Anno predefinito"
        Me.AnnoPredef.zLunLabel = 130
        Me.AnnoPredef.zTipo = GetType(Boolean)
        'UgualeAnnoSolare
        Me.UgualeAnnoSolare.Location = New System.Drawing.Point(332, 6)
        Me.UgualeAnnoSolare.Name = "UgualeAnnoSolare"
        Me.UgualeAnnoSolare.Size = New System.Drawing.Size(230, 23)
        Me.UgualeAnnoSolare.TabIndex = 5
        Me.UgualeAnnoSolare.zCaption = "Esercizio uguale anno solare"
        Me.UgualeAnnoSolare.zLunLabel = 200
        Me.UgualeAnnoSolare.zTipo = GetType(Boolean)
        'LabelUnico
        Me.LabelUnico.Location = New System.Drawing.Point(570, 6)
        Me.LabelUnico.Name = "LabelUnico"
        Me.LabelUnico.Size = New System.Drawing.Size(150, 23)
        Me.LabelUnico.TabIndex = 6
        Me.LabelUnico.zText = ""
        'McTab2
        Me.McTab2.Controls.Add(Me.TabDatiDitta)
        Me.McTab2.Controls.Add(Me.TabDatiVarie)
        Me.McTab2.Controls.Add(Me.TabDatiFattElettr)
        Me.McTab2.Controls.Add(Me.TabDatiCU)
        Me.McTab2.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDatiDitta, Me.TabDatiVarie, Me.TabDatiFattElettr, Me.TabDatiCU})
        Me.McTab2.Location = New System.Drawing.Point(4, 70)
        Me.McTab2.Name = "McTab2"
        Me.McTab2.Size = New System.Drawing.Size(950, 445)
        Me.McTab2.TabIndex = 7
        Me.McTab2.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab2.zAlign = System.Windows.Forms.TabAlignment.Top
        'TabDatiDitta
        Me.TabDatiDitta.Controls.Add(Me.DatiDitta)
        Me.TabDatiDitta.Controls.Add(Me.CodFisc)
        Me.TabDatiDitta.Controls.Add(Me.Piva)
        Me.TabDatiDitta.Controls.Add(Me.CodAttivita)
        Me.TabDatiDitta.Controls.Add(Me.CodFiscDatiTrasm)
        Me.TabDatiDitta.Controls.Add(Me.Panel2)
        Me.TabDatiDitta.Controls.Add(Me.Panel3)
        Me.TabDatiDitta.Controls.Add(Me.Panel7)
        Me.TabDatiDitta.Controls.Add(Me.RegimeDiCassa)
        Me.TabDatiDitta.Controls.Add(Me.DtInizioRegimeDiCassa)
        Me.TabDatiDitta.Controls.Add(Me.ProRata)
        Me.TabDatiDitta.Controls.Add(Me.PercProRata)
        Me.TabDatiDitta.Controls.Add(Me.IvaPerCassa)
        Me.TabDatiDitta.Controls.Add(Me.IvaAutotrasportatori)
        Me.TabDatiDitta.Controls.Add(Me.Frame11)
        Me.TabDatiDitta.Controls.Add(Me.Frame13)
        Me.TabDatiDitta.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiDitta.Name = "TabDatiDitta"
        Me.TabDatiDitta.Size = New System.Drawing.Size(946, 420)
        Me.TabDatiDitta.TabIndex = 8
        Me.TabDatiDitta.zText = "Dati ditta"
        'TabDatiVarie
        Me.TabDatiVarie.Controls.Add(Me.ClPr)
        Me.TabDatiVarie.Controls.Add(Me.Contenitori)
        Me.TabDatiVarie.Controls.Add(Me.Magazzini)
        Me.TabDatiVarie.Controls.Add(Me.CkNoDescrScad)
        Me.TabDatiVarie.Controls.Add(Me.DtConsPrevInColonna)
        Me.TabDatiVarie.Controls.Add(Me.NoSegnalazDatiTrasp)
        Me.TabDatiVarie.Controls.Add(Me.NonSegnaloSeRigaHaScaricatoOrdine)
        Me.TabDatiVarie.Controls.Add(Me.VisualizzoPanelUmx)
        Me.TabDatiVarie.Controls.Add(Me.NuoveFunzioniCespiti)
        Me.TabDatiVarie.Controls.Add(Me.UnaCartellaPerAnno)
        Me.TabDatiVarie.Controls.Add(Me.DataStampa)
        Me.TabDatiVarie.Controls.Add(Me.DataInizioMovMag)
        Me.TabDatiVarie.Controls.Add(Me.TipoDocPerSegnaDdtFatt)
        Me.TabDatiVarie.Controls.Add(Me.UtenteFunzioniPersonalizzate)
        Me.TabDatiVarie.Controls.Add(Me.ByteFattXmlNelDB)
        Me.TabDatiVarie.Controls.Add(Me.ckAtivaAggiornaByteFattXml)
        Me.TabDatiVarie.Controls.Add(Me.pAggiornaByteFattXml)
        Me.TabDatiVarie.Controls.Add(Me.ByteFilesImmaginiNelDb)
        Me.TabDatiVarie.Controls.Add(Me.pAggiornaByteImmagini)
        Me.TabDatiVarie.Controls.Add(Me.PanelWeldefen)
        Me.TabDatiVarie.Controls.Add(Me.CodNuoviSoggettiUgualeRifAmm)
        Me.TabDatiVarie.Controls.Add(Me.ImportMassivaDefinitiva)
        Me.TabDatiVarie.Controls.Add(Me.UsoCodIvaPredefPerImportXml)
        Me.TabDatiVarie.Controls.Add(Me.UsoCodIvaPredefPerImportXmlRicevute)
        Me.TabDatiVarie.Controls.Add(Me.NoAggiornoAutoApprFattXmlEmesse)
        Me.TabDatiVarie.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiVarie.Name = "TabDatiVarie"
        Me.TabDatiVarie.Size = New System.Drawing.Size(946, 420)
        Me.TabDatiVarie.TabIndex = 9
        Me.TabDatiVarie.zText = "Varie"
        'TabDatiFattElettr
        Me.TabDatiFattElettr.Controls.Add(Me.NomenclaturaAe)
        Me.TabDatiFattElettr.Controls.Add(Me.No1310)
        Me.TabDatiFattElettr.Controls.Add(Me.EscludoRIgheDescrittive)
        Me.TabDatiFattElettr.Controls.Add(Me.NoNumDataNelNomeFile)
        Me.TabDatiFattElettr.Controls.Add(Me.XmlMinuscolo)
        Me.TabDatiFattElettr.Controls.Add(Me.NoDatiDdtSeTd01)
        Me.TabDatiFattElettr.Controls.Add(Me.VisXmlFuori)
        Me.TabDatiFattElettr.Controls.Add(Me.NoRefreshFattureInviateAutomatico)
        Me.TabDatiFattElettr.Controls.Add(Me.VisualizzoSdi)
        Me.TabDatiFattElettr.Controls.Add(Me.OpenSSL)
        Me.TabDatiFattElettr.Controls.Add(Me.SpostaCartContabilizzate)
        Me.TabDatiFattElettr.Controls.Add(Me.NonDataRegAuto)
        Me.TabDatiFattElettr.Controls.Add(Me.EmailMittente)
        Me.TabDatiFattElettr.Controls.Add(Me.TelMittente)
        Me.TabDatiFattElettr.Controls.Add(Me.CodiceTipoPredef)
        Me.TabDatiFattElettr.Controls.Add(Me.EmailDesktopMittente)
        Me.TabDatiFattElettr.Controls.Add(Me.optFattHtml)
        Me.TabDatiFattElettr.Controls.Add(Me.optFattPdf)
        Me.TabDatiFattElettr.Controls.Add(Me.Frame14)
        Me.TabDatiFattElettr.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiFattElettr.Name = "TabDatiFattElettr"
        Me.TabDatiFattElettr.Size = New System.Drawing.Size(946, 420)
        Me.TabDatiFattElettr.TabIndex = 10
        Me.TabDatiFattElettr.zText = "Fatturazione elettronica"
        'TabDatiCU
        Me.TabDatiCU.Controls.Add(Me.LabelMultiLine2)
        Me.TabDatiCU.Controls.Add(Me.Panel4)
        Me.TabDatiCU.Controls.Add(Me.Panel6)
        Me.TabDatiCU.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiCU.Name = "TabDatiCU"
        Me.TabDatiCU.Size = New System.Drawing.Size(946, 420)
        Me.TabDatiCU.TabIndex = 11
        Me.TabDatiCU.zText = "Dati CU"
        'DatiDitta
        Me.DatiDitta.Location = New System.Drawing.Point(6, 6)
        Me.DatiDitta.Name = "DatiDitta"
        Me.DatiDitta.Size = New System.Drawing.Size(560, 58)
        Me.DatiDitta.TabIndex = 12
        Me.DatiDitta.zCaption = "Dati ditta"
        Me.DatiDitta.zLunLabel = 130
        Me.DatiDitta.zMultiLine = True
        Me.DatiDitta.zTipo = GetType(String)
        'Piva
        Me.Piva.Location = New System.Drawing.Point(574, 6)
        Me.Piva.Name = "Piva"
        Me.Piva.Size = New System.Drawing.Size(300, 23)
        Me.Piva.TabIndex = 13
        Me.Piva.zCaption = "Partita iva"
        Me.Piva.zLunLabel = 130
        Me.Piva.zTipo = GetType(String)
        'CodAttivita
        Me.CodAttivita.Location = New System.Drawing.Point(6, 68)
        Me.CodAttivita.Name = "CodAttivita"
        Me.CodAttivita.Size = New System.Drawing.Size(300, 23)
        Me.CodAttivita.TabIndex = 14
        Me.CodAttivita.zCaption = "Codice attività"
        Me.CodAttivita.zLunLabel = 130
        Me.CodAttivita.zTipo = GetType(String)
        'CodFiscDatiTrasm
        Me.CodFiscDatiTrasm.Location = New System.Drawing.Point(314, 68)
        Me.CodFiscDatiTrasm.Name = "CodFiscDatiTrasm"
        Me.CodFiscDatiTrasm.Size = New System.Drawing.Size(420, 23)
        Me.CodFiscDatiTrasm.TabIndex = 15
        Me.CodFiscDatiTrasm.zCaption = "Cod.fiscale trasmittente (fatt.elettronica)"
        Me.CodFiscDatiTrasm.zLunLabel = 250
        Me.CodFiscDatiTrasm.zTipo = GetType(String)
        'Panel2
        Me.Panel2.Controls.Add(Me.OptMensile)
        Me.Panel2.Controls.Add(Me.OptTrimestrale)
        Me.Panel2.Location = New System.Drawing.Point(6, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300, 28)
        Me.Panel2.TabIndex = 16
        'OptMensile
        Me.OptMensile.Location = New System.Drawing.Point(6, 6)
        Me.OptMensile.Name = "OptMensile"
        Me.OptMensile.Size = New System.Drawing.Size(120, 20)
        Me.OptMensile.TabIndex = 17
        Me.OptMensile.Text = "iva mensile"
        Me.OptMensile.UseVisualStyleBackColor = True
        'OptTrimestrale
        Me.OptTrimestrale.Location = New System.Drawing.Point(134, 6)
        Me.OptTrimestrale.Name = "OptTrimestrale"
        Me.OptTrimestrale.Size = New System.Drawing.Size(130, 20)
        Me.OptTrimestrale.TabIndex = 18
        Me.OptTrimestrale.Text = "iva trimestrale"
        Me.OptTrimestrale.UseVisualStyleBackColor = True
        'Panel3
        Me.Panel3.Controls.Add(Me.OptOrdinaria)
        Me.Panel3.Controls.Add(Me.OptSemplificata)
        Me.Panel3.Location = New System.Drawing.Point(314, 95)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(300, 28)
        Me.Panel3.TabIndex = 19
        'OptOrdinaria
        Me.OptOrdinaria.Location = New System.Drawing.Point(6, 6)
        Me.OptOrdinaria.Name = "OptOrdinaria"
        Me.OptOrdinaria.Size = New System.Drawing.Size(140, 20)
        Me.OptOrdinaria.TabIndex = 20
        Me.OptOrdinaria.Text = "contabilità ordinaria"
        Me.OptOrdinaria.UseVisualStyleBackColor = True
        'OptSemplificata
        Me.OptSemplificata.Location = New System.Drawing.Point(154, 6)
        Me.OptSemplificata.Name = "OptSemplificata"
        Me.OptSemplificata.Size = New System.Drawing.Size(120, 20)
        Me.OptSemplificata.TabIndex = 21
        Me.OptSemplificata.Text = "semplificata"
        Me.OptSemplificata.UseVisualStyleBackColor = True
        'Panel7
        Me.Panel7.Controls.Add(Me.OptRivaUnico)
        Me.Panel7.Controls.Add(Me.OptRivaSingoli)
        Me.Panel7.Location = New System.Drawing.Point(622, 95)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(300, 28)
        Me.Panel7.TabIndex = 22
        'OptRivaUnico
        Me.OptRivaUnico.Location = New System.Drawing.Point(6, 6)
        Me.OptRivaUnico.Name = "OptRivaUnico"
        Me.OptRivaUnico.Size = New System.Drawing.Size(140, 20)
        Me.OptRivaUnico.TabIndex = 23
        Me.OptRivaUnico.Text = "registro iva unico"
        Me.OptRivaUnico.UseVisualStyleBackColor = True
        'OptRivaSingoli
        Me.OptRivaSingoli.Location = New System.Drawing.Point(154, 6)
        Me.OptRivaSingoli.Name = "OptRivaSingoli"
        Me.OptRivaSingoli.Size = New System.Drawing.Size(120, 20)
        Me.OptRivaSingoli.TabIndex = 24
        Me.OptRivaSingoli.Text = "registri singoli"
        Me.OptRivaSingoli.UseVisualStyleBackColor = True
        'RegimeDiCassa
        Me.RegimeDiCassa.Location = New System.Drawing.Point(6, 127)
        Me.RegimeDiCassa.Name = "RegimeDiCassa"
        Me.RegimeDiCassa.Size = New System.Drawing.Size(160, 23)
        Me.RegimeDiCassa.TabIndex = 25
        Me.RegimeDiCassa.zCaption = "Regime di cassa"
        Me.RegimeDiCassa.zLunLabel = 130
        Me.RegimeDiCassa.zTipo = GetType(Boolean)
        'DtInizioRegimeDiCassa
        Me.DtInizioRegimeDiCassa.Location = New System.Drawing.Point(174, 127)
        Me.DtInizioRegimeDiCassa.Name = "DtInizioRegimeDiCassa"
        Me.DtInizioRegimeDiCassa.Size = New System.Drawing.Size(250, 23)
        Me.DtInizioRegimeDiCassa.TabIndex = 26
        Me.DtInizioRegimeDiCassa.zCaption = "Inizio regime di cassa"
        Me.DtInizioRegimeDiCassa.zLunLabel = 140
        Me.DtInizioRegimeDiCassa.zTipo = GetType(Date)
        'ProRata
        Me.ProRata.Location = New System.Drawing.Point(432, 127)
        Me.ProRata.Name = "ProRata"
        Me.ProRata.Size = New System.Drawing.Size(110, 23)
        Me.ProRata.TabIndex = 27
        Me.ProRata.zCaption = "ProRata"
        Me.ProRata.zLunLabel = 80
        Me.ProRata.zTipo = GetType(Boolean)
        'PercProRata
        Me.PercProRata.Location = New System.Drawing.Point(550, 127)
        Me.PercProRata.Name = "PercProRata"
        Me.PercProRata.Size = New System.Drawing.Size(230, 23)
        Me.PercProRata.TabIndex = 28
        Me.PercProRata.zCaption = "% detraibilità acquisti"
        Me.PercProRata.zLunLabel = 150
        Me.PercProRata.zTipo = GetType(Decimal)
        'IvaPerCassa
        Me.IvaPerCassa.Location = New System.Drawing.Point(6, 154)
        Me.IvaPerCassa.Name = "IvaPerCassa"
        Me.IvaPerCassa.Size = New System.Drawing.Size(160, 23)
        Me.IvaPerCassa.TabIndex = 29
        Me.IvaPerCassa.zCaption = "Iva per cassa"
        Me.IvaPerCassa.zLunLabel = 130
        Me.IvaPerCassa.zTipo = GetType(Boolean)
        'IvaAutotrasportatori
        Me.IvaAutotrasportatori.Location = New System.Drawing.Point(174, 154)
        Me.IvaAutotrasportatori.Name = "IvaAutotrasportatori"
        Me.IvaAutotrasportatori.Size = New System.Drawing.Size(180, 23)
        Me.IvaAutotrasportatori.TabIndex = 30
        Me.IvaAutotrasportatori.zCaption = "Iva autotrasportatori"
        Me.IvaAutotrasportatori.zLunLabel = 150
        Me.IvaAutotrasportatori.zTipo = GetType(Boolean)
        'Frame11
        Me.Frame11.Controls.Add(Me.PaRagSoc)
        Me.Frame11.Controls.Add(Me.PaIndirizzo)
        Me.Frame11.Controls.Add(Me.PaCap)
        Me.Frame11.Controls.Add(Me.PaLocalita)
        Me.Frame11.Controls.Add(Me.PaProv)
        Me.Frame11.Controls.Add(Me.PaNazioneCed)
        Me.Frame11.Controls.Add(Me.IscrizRea)
        Me.Frame11.Controls.Add(Me.RegimeFiscale)
        Me.Frame11.Controls.Add(Me.CapitaleSociale)
        Me.Frame11.Controls.Add(Me.Label19)
        Me.Frame11.Controls.Add(Me.SocioUnico)
        Me.Frame11.Controls.Add(Me.DittaInLiquidazione)
        Me.Frame11.Location = New System.Drawing.Point(6, 181)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(935, 120)
        Me.Frame11.TabIndex = 31
        Me.Frame11.zCaption = "Cedente prestatore (fattura elettronica)"
        'PaRagSoc
        Me.PaRagSoc.Location = New System.Drawing.Point(6, 6)
        Me.PaRagSoc.Name = "PaRagSoc"
        Me.PaRagSoc.Size = New System.Drawing.Size(450, 23)
        Me.PaRagSoc.TabIndex = 32
        Me.PaRagSoc.zCaption = "Ragione sociale"
        Me.PaRagSoc.zLunLabel = 130
        Me.PaRagSoc.zTipo = GetType(String)
        'PaIndirizzo
        Me.PaIndirizzo.Location = New System.Drawing.Point(464, 6)
        Me.PaIndirizzo.Name = "PaIndirizzo"
        Me.PaIndirizzo.Size = New System.Drawing.Size(450, 23)
        Me.PaIndirizzo.TabIndex = 33
        Me.PaIndirizzo.zCaption = "Indirizzo"
        Me.PaIndirizzo.zLunLabel = 130
        Me.PaIndirizzo.zTipo = GetType(String)
        'PaCap
        Me.PaCap.Location = New System.Drawing.Point(6, 33)
        Me.PaCap.Name = "PaCap"
        Me.PaCap.Size = New System.Drawing.Size(150, 23)
        Me.PaCap.TabIndex = 34
        Me.PaCap.zCaption = "Cap"
        Me.PaCap.zLunLabel = 60
        Me.PaCap.zTipo = GetType(String)
        'PaLocalita
        Me.PaLocalita.Location = New System.Drawing.Point(164, 33)
        Me.PaLocalita.Name = "PaLocalita"
        Me.PaLocalita.Size = New System.Drawing.Size(300, 23)
        Me.PaLocalita.TabIndex = 35
        Me.PaLocalita.zCaption = "Località"
        Me.PaLocalita.zLunLabel = 70
        Me.PaLocalita.zTipo = GetType(String)
        'PaProv
        Me.PaProv.Location = New System.Drawing.Point(472, 33)
        Me.PaProv.Name = "PaProv"
        Me.PaProv.Size = New System.Drawing.Size(110, 23)
        Me.PaProv.TabIndex = 36
        Me.PaProv.zCaption = "Prov."
        Me.PaProv.zLunLabel = 50
        Me.PaProv.zTipo = GetType(String)
        'PaNazioneCed
        Me.PaNazioneCed.Location = New System.Drawing.Point(590, 33)
        Me.PaNazioneCed.Name = "PaNazioneCed"
        Me.PaNazioneCed.Size = New System.Drawing.Size(300, 23)
        Me.PaNazioneCed.TabIndex = 37
        Me.PaNazioneCed.zCaption = "Nazione"
        Me.PaNazioneCed.zLunCod = 30
        Me.PaNazioneCed.zLunLabel = 70
        Me.PaNazioneCed.zNomeCampoDescr = "Descrizione"
        Me.PaNazioneCed.zNomeCampoIngresso = "Cod"
        Me.PaNazioneCed.zOrderBy = "cod"
        Me.PaNazioneCed.zRecordSource = "Select * from Nazioni"
        Me.PaNazioneCed.zTipo = GetType(String)
        'IscrizRea
        Me.IscrizRea.Location = New System.Drawing.Point(6, 60)
        Me.IscrizRea.Name = "IscrizRea"
        Me.IscrizRea.Size = New System.Drawing.Size(260, 23)
        Me.IscrizRea.TabIndex = 38
        Me.IscrizRea.zCaption = "Iscrizione REA"
        Me.IscrizRea.zLunLabel = 110
        Me.IscrizRea.zTipo = GetType(String)
        'RegimeFiscale
        Me.RegimeFiscale.Location = New System.Drawing.Point(274, 60)
        Me.RegimeFiscale.Name = "RegimeFiscale"
        Me.RegimeFiscale.Size = New System.Drawing.Size(450, 23)
        Me.RegimeFiscale.TabIndex = 39
        Me.RegimeFiscale.zCaption = "Regime fiscale"
        Me.RegimeFiscale.zLunCod = 35
        Me.RegimeFiscale.zLunLabel = 110
        Me.RegimeFiscale.zNomeCampoDescr = "Descrizione"
        Me.RegimeFiscale.zNomeCampoIngresso = "Cod"
        Me.RegimeFiscale.zOrderBy = "Cod"
        Me.RegimeFiscale.zRecordSource = "select * from PA_RegimeFiscale"
        Me.RegimeFiscale.zTipo = GetType(String)
        'CapitaleSociale
        Me.CapitaleSociale.Location = New System.Drawing.Point(6, 87)
        Me.CapitaleSociale.Name = "CapitaleSociale"
        Me.CapitaleSociale.Size = New System.Drawing.Size(260, 23)
        Me.CapitaleSociale.TabIndex = 40
        Me.CapitaleSociale.zCaption = "Capitale sociale"
        Me.CapitaleSociale.zLunLabel = 110
        Me.CapitaleSociale.zTipo = GetType(Decimal)
        'Label19
        Me.Label19.Location = New System.Drawing.Point(274, 87)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Socio unico (SU/SM)"
        'SocioUnico
        Me.SocioUnico.Location = New System.Drawing.Point(402, 87)
        Me.SocioUnico.Name = "SocioUnico"
        Me.SocioUnico.Size = New System.Drawing.Size(50, 23)
        Me.SocioUnico.TabIndex = 42
        Me.SocioUnico.zCaption = ""
        Me.SocioUnico.zLunLabel = 0
        Me.SocioUnico.zTipo = GetType(String)
        'DittaInLiquidazione
        Me.DittaInLiquidazione.Location = New System.Drawing.Point(460, 87)
        Me.DittaInLiquidazione.Name = "DittaInLiquidazione"
        Me.DittaInLiquidazione.Size = New System.Drawing.Size(180, 23)
        Me.DittaInLiquidazione.TabIndex = 43
        Me.DittaInLiquidazione.zCaption = "Ditta in liquidazione"
        Me.DittaInLiquidazione.zLunLabel = 150
        Me.DittaInLiquidazione.zTipo = GetType(Boolean)
        'Frame13
        Me.Frame13.Controls.Add(Me.DenominazioneTerzo)
        Me.Frame13.Controls.Add(Me.PivaTerzo)
        Me.Frame13.Controls.Add(Me.CodFiscTerzo)
        Me.Frame13.Controls.Add(Me.SoggettoEmittente)
        Me.Frame13.Controls.Add(Me.CodFiscIntermediario)
        Me.Frame13.Controls.Add(Me.CodFiscDichiarante)
        Me.Frame13.Location = New System.Drawing.Point(6, 305)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Size = New System.Drawing.Size(935, 90)
        Me.Frame13.TabIndex = 44
        Me.Frame13.zCaption = "Terzo intermediario / soggetto emittente"
        'DenominazioneTerzo
        Me.DenominazioneTerzo.Location = New System.Drawing.Point(6, 6)
        Me.DenominazioneTerzo.Name = "DenominazioneTerzo"
        Me.DenominazioneTerzo.Size = New System.Drawing.Size(450, 23)
        Me.DenominazioneTerzo.TabIndex = 45
        Me.DenominazioneTerzo.zCaption = "Denominazione"
        Me.DenominazioneTerzo.zLunLabel = 130
        Me.DenominazioneTerzo.zTipo = GetType(String)
        'PivaTerzo
        Me.PivaTerzo.Location = New System.Drawing.Point(464, 6)
        Me.PivaTerzo.Name = "PivaTerzo"
        Me.PivaTerzo.Size = New System.Drawing.Size(300, 23)
        Me.PivaTerzo.TabIndex = 46
        Me.PivaTerzo.zCaption = "Partita iva"
        Me.PivaTerzo.zLunLabel = 130
        Me.PivaTerzo.zTipo = GetType(String)
        'CodFiscTerzo
        Me.CodFiscTerzo.Location = New System.Drawing.Point(6, 33)
        Me.CodFiscTerzo.Name = "CodFiscTerzo"
        Me.CodFiscTerzo.Size = New System.Drawing.Size(300, 23)
        Me.CodFiscTerzo.TabIndex = 47
        Me.CodFiscTerzo.zCaption = "Cod.fiscale"
        Me.CodFiscTerzo.zLunLabel = 130
        Me.CodFiscTerzo.zTipo = GetType(String)
        'SoggettoEmittente
        Me.SoggettoEmittente.Location = New System.Drawing.Point(314, 33)
        Me.SoggettoEmittente.Name = "SoggettoEmittente"
        Me.SoggettoEmittente.Size = New System.Drawing.Size(300, 23)
        Me.SoggettoEmittente.TabIndex = 48
        Me.SoggettoEmittente.zCaption = "Soggetto emittente"
        Me.SoggettoEmittente.zLunLabel = 130
        Me.SoggettoEmittente.zTipo = GetType(String)
        'CodFiscIntermediario
        Me.CodFiscIntermediario.Location = New System.Drawing.Point(6, 60)
        Me.CodFiscIntermediario.Name = "CodFiscIntermediario"
        Me.CodFiscIntermediario.Size = New System.Drawing.Size(330, 23)
        Me.CodFiscIntermediario.TabIndex = 49
        Me.CodFiscIntermediario.zCaption = "Cod.fiscale intermediario"
        Me.CodFiscIntermediario.zLunLabel = 160
        Me.CodFiscIntermediario.zTipo = GetType(String)
        'CodFiscDichiarante
        Me.CodFiscDichiarante.Location = New System.Drawing.Point(344, 60)
        Me.CodFiscDichiarante.Name = "CodFiscDichiarante"
        Me.CodFiscDichiarante.Size = New System.Drawing.Size(330, 23)
        Me.CodFiscDichiarante.TabIndex = 50
        Me.CodFiscDichiarante.zCaption = "Cod.fiscale dichiarante"
        Me.CodFiscDichiarante.zLunLabel = 160
        Me.CodFiscDichiarante.zTipo = GetType(String)
        'ClPr
        Me.ClPr.Location = New System.Drawing.Point(6, 6)
        Me.ClPr.Name = "ClPr"
        Me.ClPr.Size = New System.Drawing.Size(330, 23)
        Me.ClPr.TabIndex = 51
        Me.ClPr.zCaption = "Gestione classi prodotti"
        Me.ClPr.zLunLabel = 300
        Me.ClPr.zTipo = GetType(Boolean)
        'Contenitori
        Me.Contenitori.Location = New System.Drawing.Point(344, 6)
        Me.Contenitori.Name = "Contenitori"
        Me.Contenitori.Size = New System.Drawing.Size(330, 23)
        Me.Contenitori.TabIndex = 52
        Me.Contenitori.zCaption = "Gestione contenitori"
        Me.Contenitori.zLunLabel = 300
        Me.Contenitori.zTipo = GetType(Boolean)
        'Magazzini
        Me.Magazzini.Location = New System.Drawing.Point(6, 33)
        Me.Magazzini.Name = "Magazzini"
        Me.Magazzini.Size = New System.Drawing.Size(330, 23)
        Me.Magazzini.TabIndex = 53
        Me.Magazzini.zCaption = "Gestione magazzini"
        Me.Magazzini.zLunLabel = 300
        Me.Magazzini.zTipo = GetType(Boolean)
        'CkNoDescrScad
        Me.CkNoDescrScad.Location = New System.Drawing.Point(344, 33)
        Me.CkNoDescrScad.Name = "CkNoDescrScad"
        Me.CkNoDescrScad.Size = New System.Drawing.Size(330, 23)
        Me.CkNoDescrScad.TabIndex = 54
        Me.CkNoDescrScad.zCaption = "Non riporto descrizione scadenze nei pagamenti"
        Me.CkNoDescrScad.zLunLabel = 300
        Me.CkNoDescrScad.zTipo = GetType(Boolean)
        'DtConsPrevInColonna
        Me.DtConsPrevInColonna.Location = New System.Drawing.Point(6, 60)
        Me.DtConsPrevInColonna.Name = "DtConsPrevInColonna"
        Me.DtConsPrevInColonna.Size = New System.Drawing.Size(330, 23)
        Me.DtConsPrevInColonna.TabIndex = 55
        Me.DtConsPrevInColonna.zCaption = "Data consegna prevista in colonna"
        Me.DtConsPrevInColonna.zLunLabel = 300
        Me.DtConsPrevInColonna.zTipo = GetType(Boolean)
        'NoSegnalazDatiTrasp
        Me.NoSegnalazDatiTrasp.Location = New System.Drawing.Point(344, 60)
        Me.NoSegnalazDatiTrasp.Name = "NoSegnalazDatiTrasp"
        Me.NoSegnalazDatiTrasp.Size = New System.Drawing.Size(330, 23)
        Me.NoSegnalazDatiTrasp.TabIndex = 56
        Me.NoSegnalazDatiTrasp.zCaption = "Non segnalo dati trasporto mancanti"
        Me.NoSegnalazDatiTrasp.zLunLabel = 300
        Me.NoSegnalazDatiTrasp.zTipo = GetType(Boolean)
        'NonSegnaloSeRigaHaScaricatoOrdine
        Me.NonSegnaloSeRigaHaScaricatoOrdine.Location = New System.Drawing.Point(6, 87)
        Me.NonSegnaloSeRigaHaScaricatoOrdine.Name = "NonSegnaloSeRigaHaScaricatoOrdine"
        Me.NonSegnaloSeRigaHaScaricatoOrdine.Size = New System.Drawing.Size(330, 23)
        Me.NonSegnaloSeRigaHaScaricatoOrdine.TabIndex = 57
        Me.NonSegnaloSeRigaHaScaricatoOrdine.zCaption = "Non segnalo se la riga ha scaricato un ordine"
        Me.NonSegnaloSeRigaHaScaricatoOrdine.zLunLabel = 300
        Me.NonSegnaloSeRigaHaScaricatoOrdine.zTipo = GetType(Boolean)
        'VisualizzoPanelUmx
        Me.VisualizzoPanelUmx.Location = New System.Drawing.Point(344, 87)
        Me.VisualizzoPanelUmx.Name = "VisualizzoPanelUmx"
        Me.VisualizzoPanelUmx.Size = New System.Drawing.Size(330, 23)
        Me.VisualizzoPanelUmx.TabIndex = 58
        Me.VisualizzoPanelUmx.zCaption = "Visualizzo seconda unità di misura"
        Me.VisualizzoPanelUmx.zLunLabel = 300
        Me.VisualizzoPanelUmx.zTipo = GetType(Boolean)
        'NuoveFunzioniCespiti
        Me.NuoveFunzioniCespiti.Location = New System.Drawing.Point(6, 114)
        Me.NuoveFunzioniCespiti.Name = "NuoveFunzioniCespiti"
        Me.NuoveFunzioniCespiti.Size = New System.Drawing.Size(330, 23)
        Me.NuoveFunzioniCespiti.TabIndex = 59
        Me.NuoveFunzioniCespiti.zCaption = "Nuove funzioni cespiti"
        Me.NuoveFunzioniCespiti.zLunLabel = 300
        Me.NuoveFunzioniCespiti.zTipo = GetType(Boolean)
        'UnaCartellaPerAnno
        Me.UnaCartellaPerAnno.Location = New System.Drawing.Point(344, 114)
        Me.UnaCartellaPerAnno.Name = "UnaCartellaPerAnno"
        Me.UnaCartellaPerAnno.Size = New System.Drawing.Size(330, 23)
        Me.UnaCartellaPerAnno.TabIndex = 60
        Me.UnaCartellaPerAnno.zCaption = "Una cartella per anno"
        Me.UnaCartellaPerAnno.zLunLabel = 300
        Me.UnaCartellaPerAnno.zTipo = GetType(Boolean)
        'DataStampa
        Me.DataStampa.Location = New System.Drawing.Point(6, 141)
        Me.DataStampa.Name = "DataStampa"
        Me.DataStampa.Size = New System.Drawing.Size(330, 23)
        Me.DataStampa.TabIndex = 61
        Me.DataStampa.zCaption = "Data e ora sulle stampe"
        Me.DataStampa.zLunLabel = 300
        Me.DataStampa.zTipo = GetType(Boolean)
        'DataInizioMovMag
        Me.DataInizioMovMag.Location = New System.Drawing.Point(344, 141)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(340, 23)
        Me.DataInizioMovMag.TabIndex = 62
        Me.DataInizioMovMag.zCaption = "Data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zLunLabel = 230
        Me.DataInizioMovMag.zTipo = GetType(Date)
        'TipoDocPerSegnaDdtFatt
        Me.TipoDocPerSegnaDdtFatt.Location = New System.Drawing.Point(6, 168)
        Me.TipoDocPerSegnaDdtFatt.Name = "TipoDocPerSegnaDdtFatt"
        Me.TipoDocPerSegnaDdtFatt.Size = New System.Drawing.Size(600, 23)
        Me.TipoDocPerSegnaDdtFatt.TabIndex = 63
        Me.TipoDocPerSegnaDdtFatt.zCaption = "Tipo documento per segnare ddt fatturati"
        Me.TipoDocPerSegnaDdtFatt.zLunCod = 80
        Me.TipoDocPerSegnaDdtFatt.zLunLabel = 230
        Me.TipoDocPerSegnaDdtFatt.zNomeCampoDescr = "Descrizione"
        Me.TipoDocPerSegnaDdtFatt.zNomeCampoIngresso = "Cod"
        Me.TipoDocPerSegnaDdtFatt.zOrderBy = "Cod"
        Me.TipoDocPerSegnaDdtFatt.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDocPerSegnaDdtFatt.zTipo = GetType(String)
        'UtenteFunzioniPersonalizzate
        Me.UtenteFunzioniPersonalizzate.Location = New System.Drawing.Point(6, 195)
        Me.UtenteFunzioniPersonalizzate.Name = "UtenteFunzioniPersonalizzate"
        Me.UtenteFunzioniPersonalizzate.Size = New System.Drawing.Size(450, 23)
        Me.UtenteFunzioniPersonalizzate.TabIndex = 64
        Me.UtenteFunzioniPersonalizzate.zCaption = "Utente funzioni personalizzate"
        Me.UtenteFunzioniPersonalizzate.zLunLabel = 200
        Me.UtenteFunzioniPersonalizzate.zTipo = GetType(String)
        'ByteFattXmlNelDB
        Me.ByteFattXmlNelDB.Location = New System.Drawing.Point(464, 195)
        Me.ByteFattXmlNelDB.Name = "ByteFattXmlNelDB"
        Me.ByteFattXmlNelDB.Size = New System.Drawing.Size(330, 23)
        Me.ByteFattXmlNelDB.TabIndex = 65
        Me.ByteFattXmlNelDB.zCaption = "File fatture xml nel data base"
        Me.ByteFattXmlNelDB.zLunLabel = 300
        Me.ByteFattXmlNelDB.zTipo = GetType(Boolean)
        'ckAtivaAggiornaByteFattXml
        Me.ckAtivaAggiornaByteFattXml.Location = New System.Drawing.Point(6, 222)
        Me.ckAtivaAggiornaByteFattXml.Name = "ckAtivaAggiornaByteFattXml"
        Me.ckAtivaAggiornaByteFattXml.Size = New System.Drawing.Size(160, 20)
        Me.ckAtivaAggiornaByteFattXml.TabIndex = 66
        Me.ckAtivaAggiornaByteFattXml.Text = "attiva aggiornamento"
        Me.ckAtivaAggiornaByteFattXml.UseVisualStyleBackColor = True
        'pAggiornaByteFattXml
        Me.pAggiornaByteFattXml.Location = New System.Drawing.Point(174, 222)
        Me.pAggiornaByteFattXml.Name = "pAggiornaByteFattXml"
        Me.pAggiornaByteFattXml.Size = New System.Drawing.Size(220, 25)
        Me.pAggiornaByteFattXml.TabIndex = 67
        Me.pAggiornaByteFattXml.Text = "aggiorna file xml nel data base"
        Me.pAggiornaByteFattXml.UseVisualStyleBackColor = True
        'ByteFilesImmaginiNelDb
        Me.ByteFilesImmaginiNelDb.Location = New System.Drawing.Point(402, 222)
        Me.ByteFilesImmaginiNelDb.Name = "ByteFilesImmaginiNelDb"
        Me.ByteFilesImmaginiNelDb.Size = New System.Drawing.Size(330, 23)
        Me.ByteFilesImmaginiNelDb.TabIndex = 68
        Me.ByteFilesImmaginiNelDb.zCaption = "Immagini nel data base"
        Me.ByteFilesImmaginiNelDb.zLunLabel = 300
        Me.ByteFilesImmaginiNelDb.zTipo = GetType(Boolean)
        'pAggiornaByteImmagini
        Me.pAggiornaByteImmagini.Location = New System.Drawing.Point(6, 251)
        Me.pAggiornaByteImmagini.Name = "pAggiornaByteImmagini"
        Me.pAggiornaByteImmagini.Size = New System.Drawing.Size(220, 25)
        Me.pAggiornaByteImmagini.TabIndex = 69
        Me.pAggiornaByteImmagini.Text = "aggiorna immagini nel data base"
        Me.pAggiornaByteImmagini.UseVisualStyleBackColor = True
        'PanelWeldefen
        Me.PanelWeldefen.Location = New System.Drawing.Point(234, 251)
        Me.PanelWeldefen.Name = "PanelWeldefen"
        Me.PanelWeldefen.Size = New System.Drawing.Size(300, 28)
        Me.PanelWeldefen.TabIndex = 70
        Me.PanelWeldefen.Visible = False
        'EscludoRIgheDescrittive
        Me.EscludoRIgheDescrittive.Location = New System.Drawing.Point(439, 70)
        Me.EscludoRIgheDescrittive.Name = "EscludoRIgheDescrittive"
        'NoNumDataNelNomeFile
        Me.NoNumDataNelNomeFile.Location = New System.Drawing.Point(6, 6)
        Me.NoNumDataNelNomeFile.Name = "NoNumDataNelNomeFile"
        Me.NoNumDataNelNomeFile.Size = New System.Drawing.Size(370, 20)
        Me.NoNumDataNelNomeFile.TabIndex = 71
        Me.NoNumDataNelNomeFile.zCaption = "Nome file senza numero e data"
        Me.NoNumDataNelNomeFile.zLunLabel = 340
        Me.NoNumDataNelNomeFile.zTipo = GetType(Boolean)
        'XmlMinuscolo
        Me.XmlMinuscolo.Location = New System.Drawing.Point(6, 30)
        Me.XmlMinuscolo.Name = "XmlMinuscolo"
        Me.XmlMinuscolo.Size = New System.Drawing.Size(370, 20)
        Me.XmlMinuscolo.TabIndex = 72
        Me.XmlMinuscolo.zCaption = "Nome file xml minuscolo"
        Me.XmlMinuscolo.zLunLabel = 340
        Me.XmlMinuscolo.zTipo = GetType(Boolean)
        'NoDatiDdtSeTd01
        Me.NoDatiDdtSeTd01.Location = New System.Drawing.Point(6, 54)
        Me.NoDatiDdtSeTd01.Name = "NoDatiDdtSeTd01"
        Me.NoDatiDdtSeTd01.Size = New System.Drawing.Size(370, 20)
        Me.NoDatiDdtSeTd01.TabIndex = 73
        Me.NoDatiDdtSeTd01.zCaption = "Non riporto dati ddt su TD01"
        Me.NoDatiDdtSeTd01.zLunLabel = 340
        Me.NoDatiDdtSeTd01.zTipo = GetType(Boolean)
        'VisXmlFuori
        Me.VisXmlFuori.Location = New System.Drawing.Point(6, 78)
        Me.VisXmlFuori.Name = "VisXmlFuori"
        Me.VisXmlFuori.Size = New System.Drawing.Size(370, 20)
        Me.VisXmlFuori.TabIndex = 74
        Me.VisXmlFuori.zCaption = "Visualizzo xml fuori programma"
        Me.VisXmlFuori.zLunLabel = 340
        Me.VisXmlFuori.zTipo = GetType(Boolean)
        'NoRefreshFattureInviateAutomatico
        Me.NoRefreshFattureInviateAutomatico.Location = New System.Drawing.Point(6, 102)
        Me.NoRefreshFattureInviateAutomatico.Name = "NoRefreshFattureInviateAutomatico"
        Me.NoRefreshFattureInviateAutomatico.Size = New System.Drawing.Size(370, 20)
        Me.NoRefreshFattureInviateAutomatico.TabIndex = 75
        Me.NoRefreshFattureInviateAutomatico.zCaption = "Non aggiorno automaticamente fatture inviate"
        Me.NoRefreshFattureInviateAutomatico.zLunLabel = 340
        Me.NoRefreshFattureInviateAutomatico.zTipo = GetType(Boolean)
        'VisualizzoSdi
        Me.VisualizzoSdi.Location = New System.Drawing.Point(6, 126)
        Me.VisualizzoSdi.Name = "VisualizzoSdi"
        Me.VisualizzoSdi.Size = New System.Drawing.Size(370, 20)
        Me.VisualizzoSdi.TabIndex = 76
        Me.VisualizzoSdi.zCaption = "Visualizzo esiti SDI"
        Me.VisualizzoSdi.zLunLabel = 340
        Me.VisualizzoSdi.zTipo = GetType(Boolean)
        'OpenSSL
        Me.OpenSSL.Location = New System.Drawing.Point(6, 150)
        Me.OpenSSL.Name = "OpenSSL"
        Me.OpenSSL.Size = New System.Drawing.Size(370, 20)
        Me.OpenSSL.TabIndex = 77
        Me.OpenSSL.zCaption = "Uso OpenSSL"
        Me.OpenSSL.zLunLabel = 340
        Me.OpenSSL.zTipo = GetType(Boolean)
        'SpostaCartContabilizzate
        Me.SpostaCartContabilizzate.Location = New System.Drawing.Point(6, 174)
        Me.SpostaCartContabilizzate.Name = "SpostaCartContabilizzate"
        Me.SpostaCartContabilizzate.Size = New System.Drawing.Size(370, 20)
        Me.SpostaCartContabilizzate.TabIndex = 78
        Me.SpostaCartContabilizzate.zCaption = "Sposto nella cartella contabilizzate"
        Me.SpostaCartContabilizzate.zLunLabel = 340
        Me.SpostaCartContabilizzate.zTipo = GetType(Boolean)
        'NonDataRegAuto
        Me.NonDataRegAuto.Location = New System.Drawing.Point(6, 198)
        Me.NonDataRegAuto.Name = "NonDataRegAuto"
        Me.NonDataRegAuto.Size = New System.Drawing.Size(370, 20)
        Me.NonDataRegAuto.TabIndex = 79
        Me.NonDataRegAuto.zCaption = "Non assegno data registrazione automatica"
        Me.NonDataRegAuto.zLunLabel = 340
        Me.NonDataRegAuto.zTipo = GetType(Boolean)
        'CodNuoviSoggettiUgualeRifAmm
        Me.CodNuoviSoggettiUgualeRifAmm.Location = New System.Drawing.Point(542, 251)
        Me.CodNuoviSoggettiUgualeRifAmm.Name = "CodNuoviSoggettiUgualeRifAmm"
        Me.CodNuoviSoggettiUgualeRifAmm.Size = New System.Drawing.Size(330, 23)
        Me.CodNuoviSoggettiUgualeRifAmm.TabIndex = 80
        Me.CodNuoviSoggettiUgualeRifAmm.zCaption = "Codice nuovi soggetti uguale a rif.amministrazione"
        Me.CodNuoviSoggettiUgualeRifAmm.zLunLabel = 300
        Me.CodNuoviSoggettiUgualeRifAmm.zTipo = GetType(Boolean)
        'ImportMassivaDefinitiva
        Me.ImportMassivaDefinitiva.Location = New System.Drawing.Point(6, 283)
        Me.ImportMassivaDefinitiva.Name = "ImportMassivaDefinitiva"
        Me.ImportMassivaDefinitiva.Size = New System.Drawing.Size(330, 23)
        Me.ImportMassivaDefinitiva.TabIndex = 81
        Me.ImportMassivaDefinitiva.zCaption = "Importazione massiva definitiva"
        Me.ImportMassivaDefinitiva.zLunLabel = 300
        Me.ImportMassivaDefinitiva.zTipo = GetType(Boolean)
        'UsoCodIvaPredefPerImportXml
        Me.UsoCodIvaPredefPerImportXml.Location = New System.Drawing.Point(344, 283)
        Me.UsoCodIvaPredefPerImportXml.Name = "UsoCodIvaPredefPerImportXml"
        Me.UsoCodIvaPredefPerImportXml.Size = New System.Drawing.Size(330, 23)
        Me.UsoCodIvaPredefPerImportXml.TabIndex = 82
        Me.UsoCodIvaPredefPerImportXml.zCaption = "Uso codice iva predefinito per import xml"
        Me.UsoCodIvaPredefPerImportXml.zLunLabel = 300
        Me.UsoCodIvaPredefPerImportXml.zTipo = GetType(Boolean)
        'UsoCodIvaPredefPerImportXmlRicevute
        Me.UsoCodIvaPredefPerImportXmlRicevute.Location = New System.Drawing.Point(6, 310)
        Me.UsoCodIvaPredefPerImportXmlRicevute.Name = "UsoCodIvaPredefPerImportXmlRicevute"
        Me.UsoCodIvaPredefPerImportXmlRicevute.Size = New System.Drawing.Size(330, 23)
        Me.UsoCodIvaPredefPerImportXmlRicevute.TabIndex = 83
        Me.UsoCodIvaPredefPerImportXmlRicevute.zCaption = "Uso codice iva predefinito per xml ricevute"
        Me.UsoCodIvaPredefPerImportXmlRicevute.zLunLabel = 300
        Me.UsoCodIvaPredefPerImportXmlRicevute.zTipo = GetType(Boolean)
        'NoAggiornoAutoApprFattXmlEmesse
        Me.NoAggiornoAutoApprFattXmlEmesse.Location = New System.Drawing.Point(344, 310)
        Me.NoAggiornoAutoApprFattXmlEmesse.Name = "NoAggiornoAutoApprFattXmlEmesse"
        Me.NoAggiornoAutoApprFattXmlEmesse.Size = New System.Drawing.Size(330, 23)
        Me.NoAggiornoAutoApprFattXmlEmesse.TabIndex = 84
        Me.NoAggiornoAutoApprFattXmlEmesse.zCaption = "Non aggiorno automaticamente fatture xml emesse"
        Me.NoAggiornoAutoApprFattXmlEmesse.zLunLabel = 300
        Me.NoAggiornoAutoApprFattXmlEmesse.zTipo = GetType(Boolean)
        'EmailMittente
        Me.EmailMittente.Location = New System.Drawing.Point(6, 222)
        Me.EmailMittente.Name = "EmailMittente"
        Me.EmailMittente.Size = New System.Drawing.Size(420, 23)
        Me.EmailMittente.TabIndex = 85
        Me.EmailMittente.zCaption = "Email mittente"
        Me.EmailMittente.zLunLabel = 110
        Me.EmailMittente.zTipo = GetType(String)
        'TelMittente
        Me.TelMittente.Location = New System.Drawing.Point(6, 249)
        Me.TelMittente.Name = "TelMittente"
        Me.TelMittente.Size = New System.Drawing.Size(420, 23)
        Me.TelMittente.TabIndex = 86
        Me.TelMittente.zCaption = "Telefono mittente"
        Me.TelMittente.zLunLabel = 110
        Me.TelMittente.zTipo = GetType(String)
        'CodiceTipoPredef
        Me.CodiceTipoPredef.Location = New System.Drawing.Point(6, 276)
        Me.CodiceTipoPredef.Name = "CodiceTipoPredef"
        Me.CodiceTipoPredef.Size = New System.Drawing.Size(420, 23)
        Me.CodiceTipoPredef.TabIndex = 87
        Me.CodiceTipoPredef.zCaption = "Codice tipo predefinito"
        Me.CodiceTipoPredef.zLunLabel = 150
        Me.CodiceTipoPredef.zTipo = GetType(String)
        'EmailDesktopMittente
        Me.EmailDesktopMittente.Location = New System.Drawing.Point(6, 303)
        Me.EmailDesktopMittente.Name = "EmailDesktopMittente"
        Me.EmailDesktopMittente.Size = New System.Drawing.Size(420, 23)
        Me.EmailDesktopMittente.TabIndex = 88
        Me.EmailDesktopMittente.zCaption = "Email desktop mittente"
        Me.EmailDesktopMittente.zLunLabel = 150
        Me.EmailDesktopMittente.zTipo = GetType(String)
        'optFattHtml
        Me.optFattHtml.Location = New System.Drawing.Point(6, 330)
        Me.optFattHtml.Name = "optFattHtml"
        Me.optFattHtml.Size = New System.Drawing.Size(200, 20)
        Me.optFattHtml.TabIndex = 89
        Me.optFattHtml.Text = "visualizzo fatture in html"
        Me.optFattHtml.UseVisualStyleBackColor = True
        'optFattPdf
        Me.optFattPdf.Location = New System.Drawing.Point(214, 330)
        Me.optFattPdf.Name = "optFattPdf"
        Me.optFattPdf.Size = New System.Drawing.Size(200, 20)
        Me.optFattPdf.TabIndex = 90
        Me.optFattPdf.Text = "visualizzo fatture in pdf"
        Me.optFattPdf.UseVisualStyleBackColor = True
        'Frame14
        Me.Frame14.Controls.Add(Me.Partner)
        Me.Frame14.Controls.Add(Me.Label22)
        Me.Frame14.Controls.Add(Me.ClientID)
        Me.Frame14.Controls.Add(Me.Username)
        Me.Frame14.Controls.Add(Me.Label21)
        Me.Frame14.Controls.Add(Me.Password)
        Me.Frame14.Controls.Add(Me.Demo)
        Me.Frame14.Controls.Add(Me.PanelUnipol)
        Me.Frame14.Location = New System.Drawing.Point(439, 140)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Size = New System.Drawing.Size(500, 305)
        Me.Frame14.TabIndex = 91
        Me.Frame14.zCaption = "Servizio invio/ricezione"
        'Partner
        Me.Partner.Location = New System.Drawing.Point(6, 6)
        Me.Partner.Name = "Partner"
        Me.Partner.Size = New System.Drawing.Size(110, 23)
        Me.Partner.TabIndex = 92
        Me.Partner.zCaption = "Tipo"
        Me.Partner.zLunLabel = 40
        Me.Partner.zTipo = GetType(Integer)
        'ClientID
        Me.ClientID.Location = New System.Drawing.Point(15, 80)
        Me.ClientID.Name = "ClientID"
        Me.ClientID.Size = New System.Drawing.Size(380, 23)
        Me.ClientID.TabIndex = 93
        Me.ClientID.zCaption = "ClientID"
        Me.ClientID.zLunLabel = 80
        Me.ClientID.zTipo = GetType(String)
        'Username
        Me.Username.Location = New System.Drawing.Point(15, 108)
        Me.Username.Name = "Username"
        Me.Username.Size = New System.Drawing.Size(380, 23)
        Me.Username.TabIndex = 94
        Me.Username.zCaption = "Username"
        Me.Username.zLunLabel = 80
        Me.Username.zTipo = GetType(String)
        'PanelUnipol
        Me.PanelUnipol.Controls.Add(Me.Label33)
        Me.PanelUnipol.Controls.Add(Me.SftpIP)
        Me.PanelUnipol.Controls.Add(Me.SftpUserName)
        Me.PanelUnipol.Controls.Add(Me.Label34)
        Me.PanelUnipol.Controls.Add(Me.SftpPassword)
        Me.PanelUnipol.Location = New System.Drawing.Point(10, 170)
        Me.PanelUnipol.Name = "PanelUnipol"
        Me.PanelUnipol.Size = New System.Drawing.Size(480, 100)
        Me.PanelUnipol.TabIndex = 95
        'Label33
        Me.Label33.Location = New System.Drawing.Point(6, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 16)
        Me.Label33.TabIndex = 96
        Me.Label33.Text = "sftp"
        'SftpIP
        Me.SftpIP.Location = New System.Drawing.Point(74, 6)
        Me.SftpIP.Name = "SftpIP"
        Me.SftpIP.Size = New System.Drawing.Size(380, 23)
        Me.SftpIP.TabIndex = 97
        Me.SftpIP.zCaption = "Indirizzo"
        Me.SftpIP.zLunLabel = 80
        Me.SftpIP.zTipo = GetType(String)
        'SftpUserName
        Me.SftpUserName.Location = New System.Drawing.Point(6, 33)
        Me.SftpUserName.Name = "SftpUserName"
        Me.SftpUserName.Size = New System.Drawing.Size(380, 23)
        Me.SftpUserName.TabIndex = 98
        Me.SftpUserName.zCaption = "Utente"
        Me.SftpUserName.zLunLabel = 80
        Me.SftpUserName.zTipo = GetType(String)
        'Label34
        Me.Label34.Location = New System.Drawing.Point(394, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(70, 16)
        Me.Label34.TabIndex = 99
        Me.Label34.Text = "Password"
        'SftpPassword
        Me.SftpPassword.Location = New System.Drawing.Point(6, 60)
        Me.SftpPassword.Name = "SftpPassword"
        Me.SftpPassword.Size = New System.Drawing.Size(150, 22)
        Me.SftpPassword.TabIndex = 100
        Me.SftpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        'LabelMultiLine2
        Me.LabelMultiLine2.Location = New System.Drawing.Point(6, 6)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(930, 20)
        Me.LabelMultiLine2.TabIndex = 101
        Me.LabelMultiLine2.zText = "Dati per la certificazione unica"
        'Panel4
        Me.Panel4.Controls.Add(Me.CuCodFiscSostituto)
        Me.Panel4.Controls.Add(Me.CuDenominazione)
        Me.Panel4.Controls.Add(Me.CuCognome)
        Me.Panel4.Controls.Add(Me.CuNome)
        Me.Panel4.Controls.Add(Me.CuIndirizzoLocSostituto)
        Me.Panel4.Controls.Add(Me.CuCapSostituto)
        Me.Panel4.Controls.Add(Me.CuComuneSostituto)
        Me.Panel4.Controls.Add(Me.CuProvSostituto)
        Me.Panel4.Controls.Add(Me.CuCodAttivita)
        Me.Panel4.Location = New System.Drawing.Point(6, 30)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(930, 190)
        Me.Panel4.TabIndex = 102
        'CuCodFiscSostituto
        Me.CuCodFiscSostituto.Location = New System.Drawing.Point(6, 6)
        Me.CuCodFiscSostituto.Name = "CuCodFiscSostituto"
        Me.CuCodFiscSostituto.Size = New System.Drawing.Size(450, 23)
        Me.CuCodFiscSostituto.TabIndex = 103
        Me.CuCodFiscSostituto.zCaption = "Cod.fiscale sostituto"
        Me.CuCodFiscSostituto.zLunLabel = 140
        Me.CuCodFiscSostituto.zTipo = GetType(String)
        'CuDenominazione
        Me.CuDenominazione.Location = New System.Drawing.Point(464, 6)
        Me.CuDenominazione.Name = "CuDenominazione"
        Me.CuDenominazione.Size = New System.Drawing.Size(450, 23)
        Me.CuDenominazione.TabIndex = 104
        Me.CuDenominazione.zCaption = "Denominazione"
        Me.CuDenominazione.zLunLabel = 140
        Me.CuDenominazione.zTipo = GetType(String)
        'CuCognome
        Me.CuCognome.Location = New System.Drawing.Point(6, 33)
        Me.CuCognome.Name = "CuCognome"
        Me.CuCognome.Size = New System.Drawing.Size(450, 23)
        Me.CuCognome.TabIndex = 105
        Me.CuCognome.zCaption = "Cognome"
        Me.CuCognome.zLunLabel = 140
        Me.CuCognome.zTipo = GetType(String)
        'CuNome
        Me.CuNome.Location = New System.Drawing.Point(464, 33)
        Me.CuNome.Name = "CuNome"
        Me.CuNome.Size = New System.Drawing.Size(450, 23)
        Me.CuNome.TabIndex = 106
        Me.CuNome.zCaption = "Nome"
        Me.CuNome.zLunLabel = 140
        Me.CuNome.zTipo = GetType(String)
        'CuIndirizzoLocSostituto
        Me.CuIndirizzoLocSostituto.Location = New System.Drawing.Point(6, 60)
        Me.CuIndirizzoLocSostituto.Name = "CuIndirizzoLocSostituto"
        Me.CuIndirizzoLocSostituto.Size = New System.Drawing.Size(450, 23)
        Me.CuIndirizzoLocSostituto.TabIndex = 107
        Me.CuIndirizzoLocSostituto.zCaption = "Indirizzo"
        Me.CuIndirizzoLocSostituto.zLunLabel = 140
        Me.CuIndirizzoLocSostituto.zTipo = GetType(String)
        'CuCapSostituto
        Me.CuCapSostituto.Location = New System.Drawing.Point(464, 60)
        Me.CuCapSostituto.Name = "CuCapSostituto"
        Me.CuCapSostituto.Size = New System.Drawing.Size(450, 23)
        Me.CuCapSostituto.TabIndex = 108
        Me.CuCapSostituto.zCaption = "Cap"
        Me.CuCapSostituto.zLunLabel = 140
        Me.CuCapSostituto.zTipo = GetType(String)
        'CuComuneSostituto
        Me.CuComuneSostituto.Location = New System.Drawing.Point(6, 87)
        Me.CuComuneSostituto.Name = "CuComuneSostituto"
        Me.CuComuneSostituto.Size = New System.Drawing.Size(450, 23)
        Me.CuComuneSostituto.TabIndex = 109
        Me.CuComuneSostituto.zCaption = "Comune"
        Me.CuComuneSostituto.zLunLabel = 140
        Me.CuComuneSostituto.zTipo = GetType(String)
        'CuProvSostituto
        Me.CuProvSostituto.Location = New System.Drawing.Point(464, 87)
        Me.CuProvSostituto.Name = "CuProvSostituto"
        Me.CuProvSostituto.Size = New System.Drawing.Size(450, 23)
        Me.CuProvSostituto.TabIndex = 110
        Me.CuProvSostituto.zCaption = "Provincia"
        Me.CuProvSostituto.zLunLabel = 140
        Me.CuProvSostituto.zTipo = GetType(String)
        'CuCodAttivita
        Me.CuCodAttivita.Location = New System.Drawing.Point(6, 114)
        Me.CuCodAttivita.Name = "CuCodAttivita"
        Me.CuCodAttivita.Size = New System.Drawing.Size(450, 23)
        Me.CuCodAttivita.TabIndex = 111
        Me.CuCodAttivita.zCaption = "Codice attività"
        Me.CuCodAttivita.zLunLabel = 140
        Me.CuCodAttivita.zTipo = GetType(String)
        'Panel6
        Me.Panel6.Controls.Add(Me.CuCodFiscFornitore)
        Me.Panel6.Controls.Add(Me.CuCodFiscIntermediario)
        Me.Panel6.Controls.Add(Me.CuCodFiscDichiarante)
        Me.Panel6.Controls.Add(Me.CuCodFiscRappresentante)
        Me.Panel6.Controls.Add(Me.CuCodiceCaricaRappresentante)
        Me.Panel6.Controls.Add(Me.CuCognomeRappresentante)
        Me.Panel6.Controls.Add(Me.CuNomeRappresentante)
        Me.Panel6.Location = New System.Drawing.Point(6, 224)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(930, 160)
        Me.Panel6.TabIndex = 112
        'CuCodFiscFornitore
        Me.CuCodFiscFornitore.Location = New System.Drawing.Point(6, 6)
        Me.CuCodFiscFornitore.Name = "CuCodFiscFornitore"
        Me.CuCodFiscFornitore.Size = New System.Drawing.Size(450, 23)
        Me.CuCodFiscFornitore.TabIndex = 113
        Me.CuCodFiscFornitore.zCaption = "Cod.fiscale fornitore"
        Me.CuCodFiscFornitore.zLunLabel = 170
        Me.CuCodFiscFornitore.zTipo = GetType(String)
        'CuCodFiscIntermediario
        Me.CuCodFiscIntermediario.Location = New System.Drawing.Point(464, 6)
        Me.CuCodFiscIntermediario.Name = "CuCodFiscIntermediario"
        Me.CuCodFiscIntermediario.Size = New System.Drawing.Size(450, 23)
        Me.CuCodFiscIntermediario.TabIndex = 114
        Me.CuCodFiscIntermediario.zCaption = "Cod.fiscale intermediario"
        Me.CuCodFiscIntermediario.zLunLabel = 170
        Me.CuCodFiscIntermediario.zTipo = GetType(String)
        'CuCodFiscDichiarante
        Me.CuCodFiscDichiarante.Location = New System.Drawing.Point(6, 33)
        Me.CuCodFiscDichiarante.Name = "CuCodFiscDichiarante"
        Me.CuCodFiscDichiarante.Size = New System.Drawing.Size(450, 23)
        Me.CuCodFiscDichiarante.TabIndex = 115
        Me.CuCodFiscDichiarante.zCaption = "Cod.fiscale dichiarante"
        Me.CuCodFiscDichiarante.zLunLabel = 170
        Me.CuCodFiscDichiarante.zTipo = GetType(String)
        'CuCodFiscRappresentante
        Me.CuCodFiscRappresentante.Location = New System.Drawing.Point(464, 33)
        Me.CuCodFiscRappresentante.Name = "CuCodFiscRappresentante"
        Me.CuCodFiscRappresentante.Size = New System.Drawing.Size(450, 23)
        Me.CuCodFiscRappresentante.TabIndex = 116
        Me.CuCodFiscRappresentante.zCaption = "Cod.fiscale rappresentante"
        Me.CuCodFiscRappresentante.zLunLabel = 170
        Me.CuCodFiscRappresentante.zTipo = GetType(String)
        'CuCodiceCaricaRappresentante
        Me.CuCodiceCaricaRappresentante.Location = New System.Drawing.Point(6, 60)
        Me.CuCodiceCaricaRappresentante.Name = "CuCodiceCaricaRappresentante"
        Me.CuCodiceCaricaRappresentante.Size = New System.Drawing.Size(450, 23)
        Me.CuCodiceCaricaRappresentante.TabIndex = 117
        Me.CuCodiceCaricaRappresentante.zCaption = "Codice carica"
        Me.CuCodiceCaricaRappresentante.zLunLabel = 170
        Me.CuCodiceCaricaRappresentante.zTipo = GetType(String)
        'CuCognomeRappresentante
        Me.CuCognomeRappresentante.Location = New System.Drawing.Point(464, 60)
        Me.CuCognomeRappresentante.Name = "CuCognomeRappresentante"
        Me.CuCognomeRappresentante.Size = New System.Drawing.Size(450, 23)
        Me.CuCognomeRappresentante.TabIndex = 118
        Me.CuCognomeRappresentante.zCaption = "Cognome rappresentante"
        Me.CuCognomeRappresentante.zLunLabel = 170
        Me.CuCognomeRappresentante.zTipo = GetType(String)
        'CuNomeRappresentante
        Me.CuNomeRappresentante.Location = New System.Drawing.Point(6, 87)
        Me.CuNomeRappresentante.Name = "CuNomeRappresentante"
        Me.CuNomeRappresentante.Size = New System.Drawing.Size(450, 23)
        Me.CuNomeRappresentante.TabIndex = 119
        Me.CuNomeRappresentante.zCaption = "Nome rappresentante"
        Me.CuNomeRappresentante.zLunLabel = 170
        Me.CuNomeRappresentante.zTipo = GetType(String)
        InitializeComponentPart4()
        InitializeComponentPart5()

    End Sub

End Class
