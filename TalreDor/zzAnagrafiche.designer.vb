Partial Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zzAnagrafiche))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame2 = New BrariZa.Frame()
        Me.Mobile = New BrariZa.iDatiText()
        Me.pInviaMail = New System.Windows.Forms.Button()
        Me.Pec = New BrariZa.iDatiText()
        Me.Telef = New BrariZa.iDatiText()
        Me.Sito = New BrariZa.iDatiText()
        Me.Email = New BrariZa.iDatiText()
        Me.Sig = New BrariZa.iDatiText()
        Me.Note = New BrariZa.iDatiText()
        Me.Fax = New BrariZa.iDatiText()
        Me.FrameIndirizzi = New BrariZa.Frame()
        Me.FrameRigaX = New BrariZa.Frame()
        Me.TelefX = New BrariZa.iDatiText()
        Me.EmailX = New BrariZa.iDatiText()
        Me.NoteX = New BrariZa.iDatiText()
        Me.FaxX = New BrariZa.iDatiText()
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.DestPredfDdt = New BrariZa.iDatiText()
        Me.pChiudiRigaX = New System.Windows.Forms.Button()
        Me.Posi = New BrariZa.iDatiText()
        Me.CodDest = New BrariZa.iDatiText()
        Me.Tipo = New BrariZa.iDatiText()
        Me.RagSocB = New BrariZa.iDatiText()
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.pEsportaDestinazioni = New System.Windows.Forms.Button()
        Me.GrigliaRigheX = New BrariZa.GrigliaX()
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame99 = New BrariZa.Frame()
        Me.Nazione = New BrariZa.iDatiText()
        Me.Piva = New BrariZa.iDatiText()
        Me.IdNazione = New BrariZa.Rt()
        Me.LabelPippo = New BrariZa.LabelMultiLine()
        Me.CodFisc = New BrariZa.iDatiText()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GruppoIva = New BrariZa.iDatiText()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.NoElenco = New BrariZa.iDatiText()
        Me.Label10 = New BrariZa.Label(Me.components)
        Me.NonRes = New BrariZa.iDatiText()
        Me.DocRiep = New BrariZa.iDatiText()
        Me.Quadro = New BrariZa.Rt()
        Me.Obsoleto = New BrariZa.iDatiText()
        Me.FrameNote = New BrariZa.Frame()
        Me.FrameRigaNote = New BrariZa.Frame()
        Me.DtNote = New BrariZa.iDatiText()
        Me.pConfermaRigaNote = New BrariZa.Bottone(Me.components)
        Me.pChiudiRIgaNote = New System.Windows.Forms.Button()
        Me.PosiNote = New BrariZa.iDatiText()
        Me.TipoNote = New BrariZa.iDatiText()
        Me.NoteNote = New BrariZa.iDatiText()
        Me.pEliminaRigaNote = New BrariZa.Bottone(Me.components)
        Me.GrigliaRIgheNote = New BrariZa.GrigliaX()
        Me.pNuovaRigaNote = New BrariZa.Bottone(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SplitPayment = New BrariZa.iDatiText()
        Me.McHelp16 = New BrariZa.McHelp()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CodDestFatXml = New BrariZa.iDatiText()
        Me.PecFatXml = New BrariZa.iDatiText()
        Me.PA = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CausaleCU = New BrariZa.iDatiText()
        Me.LuogoNascita = New BrariZa.iDatiText()
        Me.DataNascita = New BrariZa.iDatiText()
        Me.sesso = New BrariZa.iDatiText()
        Me.Forfettario = New BrariZa.iDatiText()
        Me.SoggCU = New BrariZa.iDatiText()
        Me.ProvNascita = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.PersonaFisica = New BrariZa.iDatiText()
        Me.Provincia = New BrariZa.Rt()
        Me.ArcDoc1 = New BrariZa.ArcDoc()
        Me.EP = New BrariZa.iDatiText()
        Me.Pseudonimo = New BrariZa.iDatiText()
        Me.Localita = New BrariZa.iDatiText()
        Me.Cap = New BrariZa.iDatiText()
        Me.PatrEcon = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.Descrizione1 = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.Fisso = New BrariZa.iDatiText()
        Me.PLeggeSaldo = New BrariZa.Bottone(Me.components)
        Me.Indirizzo = New BrariZa.iDatiText()
        Me.RagSoc2 = New BrariZa.iDatiText()
        Me.RagSoc1 = New BrariZa.iDatiText()
        Me.IdPaese = New BrariZa.Rt()
        Me.TabDati5 = New BrariZa.McTabPage(Me.components)
        Me.Frame11 = New BrariZa.Frame()
        Me.RifCliDdt = New BrariZa.iDatiText()
        Me.AttenzDdt = New BrariZa.iDatiText()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Varie1Ddt = New BrariZa.iDatiText()
        Me.Varie2Ddt = New BrariZa.iDatiText()
        Me.Label11 = New BrariZa.Label(Me.components)
        Me.AbilitoVarieDdt = New BrariZa.iDatiText()
        Me.Frame10 = New BrariZa.Frame()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Porto = New BrariZa.Rt()
        Me.CauTrasp = New BrariZa.Rt()
        Me.Aspetto = New BrariZa.Rt()
        Me.Vettore = New BrariZa.Rt()
        Me.Trasporto = New BrariZa.Rt()
        Me.Frame6 = New BrariZa.Frame()
        Me.Varie1 = New BrariZa.iDatiText()
        Me.RifCli = New BrariZa.iDatiText()
        Me.Varie2 = New BrariZa.iDatiText()
        Me.Attenz = New BrariZa.iDatiText()
        Me.Frame7 = New BrariZa.Frame()
        Me.Varie1Ord = New BrariZa.iDatiText()
        Me.RifCliOrd = New BrariZa.iDatiText()
        Me.Varie2Ord = New BrariZa.iDatiText()
        Me.AttenzOrd = New BrariZa.iDatiText()
        Me.TabDati4 = New BrariZa.McTabPage(Me.components)
        Me.Frame8 = New BrariZa.Frame()
        Me.CodRipAcq = New BrariZa.Rt()
        Me.ContropFatture = New BrariZa.Rt()
        Me.CfpFatture = New BrariZa.RtCombo()
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.McHelp6 = New BrariZa.McHelp()
        Me.FrameAutoAppr = New BrariZa.Frame()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FrameRigaAutoAppr = New BrariZa.Frame()
        Me.RiferimentoNormativo = New BrariZa.iDatiText()
        Me.NoteAutoAppr = New BrariZa.iDatiText()
        Me.Aliquota = New BrariZa.iDatiText()
        Me.Rit2 = New BrariZa.Rt()
        Me.LabelIstruzRiga = New BrariZa.LabelMultiLine()
        Me.Cfp3 = New BrariZa.RtCombo()
        Me.Conto3 = New BrariZa.Rt()
        Me.Cfp2 = New BrariZa.RtCombo()
        Me.Conto2 = New BrariZa.Rt()
        Me.RevCh = New BrariZa.iDatiText()
        Me.Articolo = New BrariZa.iDatiText()
        Me.PosiAutoAppr = New BrariZa.iDatiText()
        Me.Natura = New BrariZa.Rt()
        Me.Rit1 = New BrariZa.Rt()
        Me.Cfp1 = New BrariZa.RtCombo()
        Me.Conto1 = New BrariZa.Rt()
        Me.CodIva = New BrariZa.Rt()
        Me.pEliminaRigaAutoAppr = New BrariZa.Bottone(Me.components)
        Me.pConfermaRigaAutoAppr = New BrariZa.Bottone(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.GrigliaRigheAutoAppr = New BrariZa.GrigliaX()
        Me.PNuovaRigaAutoAppr = New BrariZa.Bottone(Me.components)
        Me.CodIvaFatture = New BrariZa.Rt()
        Me.TabDati3 = New BrariZa.McTabPage(Me.components)
        Me.Frame4 = New BrariZa.Frame()
        Me.Moroso = New BrariZa.iDatiText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New BrariZa.Label(Me.components)
        Me.CodAttivita = New BrariZa.iDatiText()
        Me.ADG_RiferimentoTesto = New BrariZa.iDatiText()
        Me.ADG_TipoDato = New BrariZa.iDatiText()
        Me.Sc3 = New BrariZa.iDatiText()
        Me.Sc2 = New BrariZa.iDatiText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Iban = New BrariZa.iDatiText()
        Me.Lintento = New BrariZa.iDatiText()
        Me.TdPredefAutofatt = New BrariZa.Rt()
        Me.NoImportiSuOrdini = New BrariZa.iDatiText()
        Me.StPrezziCli = New BrariZa.iDatiText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CodForn = New BrariZa.iDatiText()
        Me.SpRiba = New BrariZa.Rt()
        Me.Sc1 = New BrariZa.iDatiText()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.Listino = New BrariZa.Rt()
        Me.DescrMag = New BrariZa.iDatiText()
        Me.Agente = New BrariZa.Rt()
        Me.RaggruppoRigheDdt = New BrariZa.iDatiText()
        Me.DtLintento = New BrariZa.iDatiText()
        Me.Pagamento = New BrariZa.Rt()
        Me.IbanDaPagamento = New BrariZa.iDatiText()
        Me.Bic = New BrariZa.iDatiText()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.Frame9 = New BrariZa.Frame()
        Me.Label15 = New BrariZa.LabelMultiLine()
        Me.Banca = New BrariZa.iDatiText()
        Me.RitenutaBFatture = New BrariZa.Rt()
        Me.RitenutaAFatture = New BrariZa.Rt()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.CFPX = New BrariZa.RtCombo()
        Me.Frame5 = New BrariZa.Frame()
        Me.pVisualizza = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OptPerRagSoc = New System.Windows.Forms.RadioButton()
        Me.OptPerCod = New System.Windows.Forms.RadioButton()
        Me.FrameImpostazioniAnagrafica = New BrariZa.Frame()
        Me.CodificaAutoCliFor = New BrariZa.iDatiText()
        Me.PConfermaImpostazioniAnagrafica = New BrariZa.Bottone(Me.components)
        Me.CodificaAutoCliForLunCod = New BrariZa.iDatiText()
        Me.Frame3 = New BrariZa.Frame()
        Me.Rt1 = New BrariZa.Rt()
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameIndirizzi.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame99.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FrameNote.SuspendLayout()
        Me.FrameRigaNote.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabDati5.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.TabDati4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.FrameAutoAppr.SuspendLayout()
        Me.FrameRigaAutoAppr.SuspendLayout()
        Me.TabDati3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.FrameImpostazioniAnagrafica.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(942, 589)
        Me.TabControl1.TabIndex = 0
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
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(938, 566)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(842, 531)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 122
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.AnnullaFissoEliminaRiga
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
        Me.PConferma.Location = New System.Drawing.Point(753, 530)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 121
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati5)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati4)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati3)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(3, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(932, 542)
        Me.TabControlInserimentoDati.TabIndex = 120
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.TabDati3, Me.TabDati4, Me.TabDati5})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.Frame2)
        Me.TabDati2.Controls.Add(Me.FrameIndirizzi)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(928, 519)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "contatti ed indirizzi"
        Me.TabDati2.zVisible = True
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Mobile)
        Me.Frame2.Controls.Add(Me.pInviaMail)
        Me.Frame2.Controls.Add(Me.Pec)
        Me.Frame2.Controls.Add(Me.Telef)
        Me.Frame2.Controls.Add(Me.Sito)
        Me.Frame2.Controls.Add(Me.Email)
        Me.Frame2.Controls.Add(Me.Sig)
        Me.Frame2.Controls.Add(Me.Note)
        Me.Frame2.Controls.Add(Me.Fax)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(53, 20)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(575, 182)
        Me.Frame2.TabIndex = 114
        Me.Frame2.zCaption = "Contatti"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Mobile
        '
        Me.Mobile.BackColor = System.Drawing.Color.Transparent
        Me.Mobile.Location = New System.Drawing.Point(21, 37)
        Me.Mobile.Name = "Mobile"
        Me.Mobile.Size = New System.Drawing.Size(260, 21)
        Me.Mobile.TabIndex = 123
        Me.Mobile.Value = ""
        Me.Mobile.zAllineaDx = False
        Me.Mobile.zCaption = "Mobile"
        Me.Mobile.zColoreBlu = False
        Me.Mobile.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Mobile.zLunLabel = 80
        Me.Mobile.zMaiuscolo = False
        Me.Mobile.zMaxDecimali = -1
        Me.Mobile.zMaxLength = 32767
        Me.Mobile.zMultiLine = False
        Me.Mobile.zNomeCampoField = Nothing
        Me.Mobile.zNumDecimali = 2
        Me.Mobile.zPriorita = 0
        Me.Mobile.zRsData = "TaInte"
        Me.Mobile.zTipo = GetType(String)
        Me.Mobile.zToolTipDescrizione = Nothing
        '
        'pInviaMail
        '
        Me.pInviaMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pInviaMail.ForeColor = System.Drawing.Color.Blue
        Me.pInviaMail.Location = New System.Drawing.Point(421, 67)
        Me.pInviaMail.Name = "pInviaMail"
        Me.pInviaMail.Size = New System.Drawing.Size(103, 39)
        Me.pInviaMail.TabIndex = 122
        Me.pInviaMail.Text = "Invia ora una email"
        Me.pInviaMail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.pInviaMail.UseVisualStyleBackColor = True
        '
        'Pec
        '
        Me.Pec.BackColor = System.Drawing.Color.Transparent
        Me.Pec.Location = New System.Drawing.Point(21, 86)
        Me.Pec.Name = "Pec"
        Me.Pec.Size = New System.Drawing.Size(382, 21)
        Me.Pec.TabIndex = 121
        Me.Pec.Value = ""
        Me.Pec.zAllineaDx = False
        Me.Pec.zCaption = "Pec"
        Me.Pec.zColoreBlu = False
        Me.Pec.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Pec.zLunLabel = 80
        Me.Pec.zMaiuscolo = False
        Me.Pec.zMaxDecimali = -1
        Me.Pec.zMaxLength = 32767
        Me.Pec.zMultiLine = False
        Me.Pec.zNomeCampoField = Nothing
        Me.Pec.zNumDecimali = 2
        Me.Pec.zPriorita = 0
        Me.Pec.zRsData = "TaInte"
        Me.Pec.zTipo = GetType(String)
        Me.Pec.zToolTipDescrizione = Nothing
        '
        'Telef
        '
        Me.Telef.BackColor = System.Drawing.Color.Transparent
        Me.Telef.Location = New System.Drawing.Point(21, 14)
        Me.Telef.Name = "Telef"
        Me.Telef.Size = New System.Drawing.Size(260, 21)
        Me.Telef.TabIndex = 115
        Me.Telef.Value = ""
        Me.Telef.zAllineaDx = False
        Me.Telef.zCaption = "Telefono"
        Me.Telef.zColoreBlu = False
        Me.Telef.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Telef.zLunLabel = 80
        Me.Telef.zMaiuscolo = False
        Me.Telef.zMaxDecimali = -1
        Me.Telef.zMaxLength = 32767
        Me.Telef.zMultiLine = False
        Me.Telef.zNomeCampoField = Nothing
        Me.Telef.zNumDecimali = 2
        Me.Telef.zPriorita = 0
        Me.Telef.zRsData = "TaInte"
        Me.Telef.zTipo = GetType(String)
        Me.Telef.zToolTipDescrizione = Nothing
        '
        'Sito
        '
        Me.Sito.BackColor = System.Drawing.Color.Transparent
        Me.Sito.Location = New System.Drawing.Point(21, 110)
        Me.Sito.Name = "Sito"
        Me.Sito.Size = New System.Drawing.Size(382, 21)
        Me.Sito.TabIndex = 120
        Me.Sito.Value = ""
        Me.Sito.zAllineaDx = False
        Me.Sito.zCaption = "Sito"
        Me.Sito.zColoreBlu = False
        Me.Sito.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Sito.zLunLabel = 80
        Me.Sito.zMaiuscolo = False
        Me.Sito.zMaxDecimali = -1
        Me.Sito.zMaxLength = 32767
        Me.Sito.zMultiLine = False
        Me.Sito.zNomeCampoField = Nothing
        Me.Sito.zNumDecimali = 2
        Me.Sito.zPriorita = 0
        Me.Sito.zRsData = "TaInte"
        Me.Sito.zTipo = GetType(String)
        Me.Sito.zToolTipDescrizione = Nothing
        '
        'Email
        '
        Me.Email.BackColor = System.Drawing.Color.Transparent
        Me.Email.Location = New System.Drawing.Point(21, 63)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(382, 21)
        Me.Email.TabIndex = 117
        Me.Email.Value = ""
        Me.Email.zAllineaDx = False
        Me.Email.zCaption = "Email"
        Me.Email.zColoreBlu = False
        Me.Email.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Email.zLunLabel = 80
        Me.Email.zMaiuscolo = False
        Me.Email.zMaxDecimali = -1
        Me.Email.zMaxLength = 32767
        Me.Email.zMultiLine = False
        Me.Email.zNomeCampoField = Nothing
        Me.Email.zNumDecimali = 2
        Me.Email.zPriorita = 0
        Me.Email.zRsData = "TaInte"
        Me.Email.zTipo = GetType(String)
        Me.Email.zToolTipDescrizione = Nothing
        '
        'Sig
        '
        Me.Sig.BackColor = System.Drawing.Color.Transparent
        Me.Sig.Location = New System.Drawing.Point(21, 157)
        Me.Sig.Name = "Sig"
        Me.Sig.Size = New System.Drawing.Size(382, 21)
        Me.Sig.TabIndex = 118
        Me.Sig.Value = ""
        Me.Sig.zAllineaDx = False
        Me.Sig.zCaption = "Referente"
        Me.Sig.zColoreBlu = False
        Me.Sig.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Sig.zLunLabel = 80
        Me.Sig.zMaiuscolo = False
        Me.Sig.zMaxDecimali = -1
        Me.Sig.zMaxLength = 32767
        Me.Sig.zMultiLine = False
        Me.Sig.zNomeCampoField = Nothing
        Me.Sig.zNumDecimali = 2
        Me.Sig.zPriorita = 0
        Me.Sig.zRsData = "TaInte"
        Me.Sig.zTipo = GetType(String)
        Me.Sig.zToolTipDescrizione = Nothing
        '
        'Note
        '
        Me.Note.BackColor = System.Drawing.Color.Transparent
        Me.Note.Location = New System.Drawing.Point(21, 134)
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(400, 21)
        Me.Note.TabIndex = 119
        Me.Note.Value = ""
        Me.Note.zAllineaDx = False
        Me.Note.zCaption = "Note"
        Me.Note.zColoreBlu = False
        Me.Note.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Note.zLunLabel = 80
        Me.Note.zMaiuscolo = False
        Me.Note.zMaxDecimali = -1
        Me.Note.zMaxLength = 32767
        Me.Note.zMultiLine = True
        Me.Note.zNomeCampoField = Nothing
        Me.Note.zNumDecimali = 2
        Me.Note.zPriorita = 0
        Me.Note.zRsData = "TaInte"
        Me.Note.zTipo = GetType(String)
        Me.Note.zToolTipDescrizione = Nothing
        '
        'Fax
        '
        Me.Fax.BackColor = System.Drawing.Color.Transparent
        Me.Fax.Location = New System.Drawing.Point(419, 13)
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(145, 21)
        Me.Fax.TabIndex = 116
        Me.Fax.Value = ""
        Me.Fax.zAllineaDx = False
        Me.Fax.zCaption = "fax"
        Me.Fax.zColoreBlu = False
        Me.Fax.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.Fax.zLunLabel = 30
        Me.Fax.zMaiuscolo = False
        Me.Fax.zMaxDecimali = -1
        Me.Fax.zMaxLength = 32767
        Me.Fax.zMultiLine = False
        Me.Fax.zNomeCampoField = Nothing
        Me.Fax.zNumDecimali = 2
        Me.Fax.zPriorita = 0
        Me.Fax.zRsData = "TaInte"
        Me.Fax.zTipo = GetType(String)
        Me.Fax.zToolTipDescrizione = Nothing
        '
        'FrameIndirizzi
        '
        Me.FrameIndirizzi.Controls.Add(Me.FrameRigaX)
        Me.FrameIndirizzi.Controls.Add(Me.pEsportaDestinazioni)
        Me.FrameIndirizzi.Controls.Add(Me.GrigliaRigheX)
        Me.FrameIndirizzi.Controls.Add(Me.PNuovaRigaX)
        Me.FrameIndirizzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameIndirizzi.Location = New System.Drawing.Point(53, 226)
        Me.FrameIndirizzi.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameIndirizzi.Name = "FrameIndirizzi"
        Me.FrameIndirizzi.Size = New System.Drawing.Size(575, 260)
        Me.FrameIndirizzi.TabIndex = 216
        Me.FrameIndirizzi.zCaption = "Indirizzi destinazione merce, altri indirizzi ed altri contatti"
        Me.FrameIndirizzi.zColore = System.Drawing.Color.Transparent
        Me.FrameIndirizzi.zColoreLabel = System.Drawing.Color.Black
        Me.FrameIndirizzi.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameIndirizzi.zSpessoreBordo = 1
        Me.FrameIndirizzi.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameIndirizzi.zTred = False
        '
        'FrameRigaX
        '
        Me.FrameRigaX.Controls.Add(Me.TelefX)
        Me.FrameRigaX.Controls.Add(Me.EmailX)
        Me.FrameRigaX.Controls.Add(Me.NoteX)
        Me.FrameRigaX.Controls.Add(Me.FaxX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.DestPredfDdt)
        Me.FrameRigaX.Controls.Add(Me.pChiudiRigaX)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Controls.Add(Me.CodDest)
        Me.FrameRigaX.Controls.Add(Me.Tipo)
        Me.FrameRigaX.Controls.Add(Me.RagSocB)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(21, 36)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(534, 220)
        Me.FrameRigaX.TabIndex = 60
        Me.FrameRigaX.zCaption = "Inserimento/modifica indirizzo"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Black
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'TelefX
        '
        Me.TelefX.BackColor = System.Drawing.Color.Transparent
        Me.TelefX.Location = New System.Drawing.Point(14, 124)
        Me.TelefX.Name = "TelefX"
        Me.TelefX.Size = New System.Drawing.Size(200, 23)
        Me.TelefX.TabIndex = 319
        Me.TelefX.Value = ""
        Me.TelefX.zAllineaDx = False
        Me.TelefX.zCaption = "Telefono"
        Me.TelefX.zColoreBlu = False
        Me.TelefX.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.TelefX.zLunLabel = 80
        Me.TelefX.zMaiuscolo = False
        Me.TelefX.zMaxDecimali = -1
        Me.TelefX.zMaxLength = 32767
        Me.TelefX.zMultiLine = False
        Me.TelefX.zNomeCampoField = "Telef"
        Me.TelefX.zNumDecimali = 2
        Me.TelefX.zPriorita = 0
        Me.TelefX.zRsData = "TaRigheX"
        Me.TelefX.zTipo = GetType(String)
        Me.TelefX.zToolTipDescrizione = Nothing
        '
        'EmailX
        '
        Me.EmailX.BackColor = System.Drawing.Color.Transparent
        Me.EmailX.Location = New System.Drawing.Point(14, 146)
        Me.EmailX.Name = "EmailX"
        Me.EmailX.Size = New System.Drawing.Size(332, 23)
        Me.EmailX.TabIndex = 321
        Me.EmailX.Value = ""
        Me.EmailX.zAllineaDx = False
        Me.EmailX.zCaption = "Email"
        Me.EmailX.zColoreBlu = False
        Me.EmailX.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.EmailX.zLunLabel = 80
        Me.EmailX.zMaiuscolo = False
        Me.EmailX.zMaxDecimali = -1
        Me.EmailX.zMaxLength = 32767
        Me.EmailX.zMultiLine = False
        Me.EmailX.zNomeCampoField = "Email"
        Me.EmailX.zNumDecimali = 2
        Me.EmailX.zPriorita = 0
        Me.EmailX.zRsData = "TaRigheX"
        Me.EmailX.zTipo = GetType(String)
        Me.EmailX.zToolTipDescrizione = Nothing
        '
        'NoteX
        '
        Me.NoteX.BackColor = System.Drawing.Color.Transparent
        Me.NoteX.Location = New System.Drawing.Point(15, 169)
        Me.NoteX.Name = "NoteX"
        Me.NoteX.Size = New System.Drawing.Size(348, 35)
        Me.NoteX.TabIndex = 322
        Me.NoteX.Value = ""
        Me.NoteX.zAllineaDx = False
        Me.NoteX.zCaption = "Note"
        Me.NoteX.zColoreBlu = False
        Me.NoteX.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.NoteX.zLunLabel = 80
        Me.NoteX.zMaiuscolo = False
        Me.NoteX.zMaxDecimali = -1
        Me.NoteX.zMaxLength = 32767
        Me.NoteX.zMultiLine = True
        Me.NoteX.zNomeCampoField = "Note"
        Me.NoteX.zNumDecimali = 2
        Me.NoteX.zPriorita = 0
        Me.NoteX.zRsData = "TaRigheX"
        Me.NoteX.zTipo = GetType(String)
        Me.NoteX.zToolTipDescrizione = Nothing
        '
        'FaxX
        '
        Me.FaxX.BackColor = System.Drawing.Color.Transparent
        Me.FaxX.Location = New System.Drawing.Point(218, 124)
        Me.FaxX.Name = "FaxX"
        Me.FaxX.Size = New System.Drawing.Size(128, 23)
        Me.FaxX.TabIndex = 320
        Me.FaxX.Value = ""
        Me.FaxX.zAllineaDx = False
        Me.FaxX.zCaption = "fax"
        Me.FaxX.zColoreBlu = False
        Me.FaxX.zDimensione = BrariZa.Varie.Dimensioni.Standard
        Me.FaxX.zLunLabel = 30
        Me.FaxX.zMaiuscolo = False
        Me.FaxX.zMaxDecimali = -1
        Me.FaxX.zMaxLength = 32767
        Me.FaxX.zMultiLine = False
        Me.FaxX.zNomeCampoField = "Fax"
        Me.FaxX.zNumDecimali = 2
        Me.FaxX.zPriorita = 0
        Me.FaxX.zRsData = "TaRigheX"
        Me.FaxX.zTipo = GetType(String)
        Me.FaxX.zToolTipDescrizione = Nothing
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Black
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(382, 149)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(137, 26)
        Me.PConfermaRigaX.TabIndex = 40
        Me.PConfermaRigaX.Text = "Conferma indirizzo"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.AggiornaFissoNuovaRigaCheck
        Me.PConfermaRigaX.zTred = False
        '
        'DestPredfDdt
        '
        Me.DestPredfDdt.BackColor = System.Drawing.Color.Transparent
        Me.DestPredfDdt.Location = New System.Drawing.Point(218, 21)
        Me.DestPredfDdt.Name = "DestPredfDdt"
        Me.DestPredfDdt.Size = New System.Drawing.Size(190, 20)
        Me.DestPredfDdt.TabIndex = 318
        Me.DestPredfDdt.Value = ""
        Me.DestPredfDdt.zAllineaDx = False
        Me.DestPredfDdt.zCaption = "Destinazione predefinita per ddt"
        Me.DestPredfDdt.zColoreBlu = False
        Me.DestPredfDdt.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.DestPredfDdt.zLunLabel = 30
        Me.DestPredfDdt.zMaiuscolo = False
        Me.DestPredfDdt.zMaxDecimali = -1
        Me.DestPredfDdt.zMaxLength = 32767
        Me.DestPredfDdt.zMultiLine = False
        Me.DestPredfDdt.zNomeCampoField = Nothing
        Me.DestPredfDdt.zNumDecimali = 2
        Me.DestPredfDdt.zPriorita = 0
        Me.DestPredfDdt.zRsData = "TaRigheX"
        Me.DestPredfDdt.zTipo = GetType(Boolean)
        Me.DestPredfDdt.zToolTipDescrizione = Nothing
        '
        'pChiudiRigaX
        '
        Me.pChiudiRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRigaX.Location = New System.Drawing.Point(514, 8)
        Me.pChiudiRigaX.Name = "pChiudiRigaX"
        Me.pChiudiRigaX.Size = New System.Drawing.Size(16, 19)
        Me.pChiudiRigaX.TabIndex = 317
        Me.pChiudiRigaX.Text = "X"
        Me.pChiudiRigaX.UseVisualStyleBackColor = True
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(472, 7)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(32, 21)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheX"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'CodDest
        '
        Me.CodDest.BackColor = System.Drawing.Color.Transparent
        Me.CodDest.Location = New System.Drawing.Point(14, 18)
        Me.CodDest.Name = "CodDest"
        Me.CodDest.Size = New System.Drawing.Size(190, 23)
        Me.CodDest.TabIndex = 316
        Me.CodDest.Value = ""
        Me.CodDest.zAllineaDx = False
        Me.CodDest.zCaption = "Codice"
        Me.CodDest.zColoreBlu = False
        Me.CodDest.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CodDest.zLunLabel = 80
        Me.CodDest.zMaiuscolo = True
        Me.CodDest.zMaxDecimali = -1
        Me.CodDest.zMaxLength = 32767
        Me.CodDest.zMultiLine = False
        Me.CodDest.zNomeCampoField = Nothing
        Me.CodDest.zNumDecimali = 2
        Me.CodDest.zPriorita = 0
        Me.CodDest.zRsData = "TaRigheX"
        Me.CodDest.zTipo = GetType(String)
        Me.CodDest.zToolTipDescrizione = Nothing
        '
        'Tipo
        '
        Me.Tipo.BackColor = System.Drawing.Color.Transparent
        Me.Tipo.Enabled = False
        Me.Tipo.Location = New System.Drawing.Point(414, 7)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(49, 20)
        Me.Tipo.TabIndex = 315
        Me.Tipo.Value = ""
        Me.Tipo.zAllineaDx = False
        Me.Tipo.zCaption = "Tipo"
        Me.Tipo.zColoreBlu = False
        Me.Tipo.zDimensione = BrariZa.Varie.Dimensioni.MoltoGrande
        Me.Tipo.zLunLabel = 30
        Me.Tipo.zMaiuscolo = False
        Me.Tipo.zMaxDecimali = -1
        Me.Tipo.zMaxLength = 32767
        Me.Tipo.zMultiLine = False
        Me.Tipo.zNomeCampoField = Nothing
        Me.Tipo.zNumDecimali = 2
        Me.Tipo.zPriorita = 0
        Me.Tipo.zRsData = "TaRigheX"
        Me.Tipo.zTipo = GetType(String)
        Me.Tipo.zToolTipDescrizione = Nothing
        '
        'RagSocB
        '
        Me.RagSocB.BackColor = System.Drawing.Color.Transparent
        Me.RagSocB.Location = New System.Drawing.Point(14, 44)
        Me.RagSocB.Name = "RagSocB"
        Me.RagSocB.Size = New System.Drawing.Size(431, 74)
        Me.RagSocB.TabIndex = 314
        Me.RagSocB.Value = ""
        Me.RagSocB.zAllineaDx = False
        Me.RagSocB.zCaption = "Ragione sociale ed indirizzo"
        Me.RagSocB.zColoreBlu = False
        Me.RagSocB.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.RagSocB.zLunLabel = 80
        Me.RagSocB.zMaiuscolo = False
        Me.RagSocB.zMaxDecimali = -1
        Me.RagSocB.zMaxLength = 32767
        Me.RagSocB.zMultiLine = True
        Me.RagSocB.zNomeCampoField = Nothing
        Me.RagSocB.zNumDecimali = 2
        Me.RagSocB.zPriorita = 0
        Me.RagSocB.zRsData = "TaRigheX"
        Me.RagSocB.zTipo = GetType(String)
        Me.RagSocB.zToolTipDescrizione = Nothing
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Black
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(382, 181)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(137, 26)
        Me.pEliminaRigaX.TabIndex = 41
        Me.pEliminaRigaX.Text = "Elimina indirizzo"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.AggiornaFissoNuovaRigaCheck
        Me.pEliminaRigaX.zTred = False
        '
        'pEsportaDestinazioni
        '
        Me.pEsportaDestinazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEsportaDestinazioni.Location = New System.Drawing.Point(509, 193)
        Me.pEsportaDestinazioni.Name = "pEsportaDestinazioni"
        Me.pEsportaDestinazioni.Size = New System.Drawing.Size(55, 22)
        Me.pEsportaDestinazioni.TabIndex = 63
        Me.pEsportaDestinazioni.Text = "esporta"
        Me.pEsportaDestinazioni.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pEsportaDestinazioni.UseVisualStyleBackColor = True
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(3, 16)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(565, 175)
        Me.GrigliaRigheX.TabIndex = 41
        Me.GrigliaRigheX.zAbilitaCerca = True
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = Nothing
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSelezBluConAspRiga = True
        Me.GrigliaRigheX.zSpessoreBordo = 0
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Black
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(5, 191)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(144, 24)
        Me.PNuovaRigaX.TabIndex = 39
        Me.PNuovaRigaX.Text = "Nuovo indirizzo"
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.AggiornaFissoNuovaRigaCheck
        Me.PNuovaRigaX.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame99)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(928, 519)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati anagrafici"
        Me.TabDati1.zVisible = True
        '
        'Frame99
        '
        Me.Frame99.Controls.Add(Me.Nazione)
        Me.Frame99.Controls.Add(Me.Piva)
        Me.Frame99.Controls.Add(Me.IdNazione)
        Me.Frame99.Controls.Add(Me.LabelPippo)
        Me.Frame99.Controls.Add(Me.CodFisc)
        Me.Frame99.Controls.Add(Me.Label13)
        Me.Frame99.Controls.Add(Me.GruppoIva)
        Me.Frame99.Controls.Add(Me.Panel3)
        Me.Frame99.Controls.Add(Me.Obsoleto)
        Me.Frame99.Controls.Add(Me.FrameNote)
        Me.Frame99.Controls.Add(Me.Panel2)
        Me.Frame99.Controls.Add(Me.McHelp2)
        Me.Frame99.Controls.Add(Me.Panel4)
        Me.Frame99.Controls.Add(Me.Cod)
        Me.Frame99.Controls.Add(Me.PersonaFisica)
        Me.Frame99.Controls.Add(Me.Provincia)
        Me.Frame99.Controls.Add(Me.ArcDoc1)
        Me.Frame99.Controls.Add(Me.EP)
        Me.Frame99.Controls.Add(Me.Pseudonimo)
        Me.Frame99.Controls.Add(Me.Localita)
        Me.Frame99.Controls.Add(Me.Cap)
        Me.Frame99.Controls.Add(Me.PatrEcon)
        Me.Frame99.Controls.Add(Me.Conto)
        Me.Frame99.Controls.Add(Me.Descrizione1)
        Me.Frame99.Controls.Add(Me.CFP)
        Me.Frame99.Controls.Add(Me.Fisso)
        Me.Frame99.Controls.Add(Me.PLeggeSaldo)
        Me.Frame99.Controls.Add(Me.Indirizzo)
        Me.Frame99.Controls.Add(Me.RagSoc2)
        Me.Frame99.Controls.Add(Me.RagSoc1)
        Me.Frame99.Controls.Add(Me.IdPaese)
        Me.Frame99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame99.Location = New System.Drawing.Point(4, 4)
        Me.Frame99.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame99.Name = "Frame99"
        Me.Frame99.Size = New System.Drawing.Size(919, 511)
        Me.Frame99.TabIndex = 56
        Me.Frame99.zCaption = "Dati anagrafici"
        Me.Frame99.zColore = System.Drawing.Color.Transparent
        Me.Frame99.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame99.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame99.zSpessoreBordo = 0
        Me.Frame99.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame99.zTred = False
        '
        'Nazione
        '
        Me.Nazione.BackColor = System.Drawing.Color.Transparent
        Me.Nazione.Location = New System.Drawing.Point(15, 188)
        Me.Nazione.Name = "Nazione"
        Me.Nazione.Size = New System.Drawing.Size(424, 24)
        Me.Nazione.TabIndex = 107
        Me.Nazione.Value = ""
        Me.Nazione.zAllineaDx = False
        Me.Nazione.zCaption = "Nazione"
        Me.Nazione.zColoreBlu = False
        Me.Nazione.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Nazione.zLunLabel = 120
        Me.Nazione.zMaiuscolo = False
        Me.Nazione.zMaxDecimali = -1
        Me.Nazione.zMaxLength = 32767
        Me.Nazione.zMultiLine = False
        Me.Nazione.zNomeCampoField = Nothing
        Me.Nazione.zNumDecimali = 2
        Me.Nazione.zPriorita = 0
        Me.Nazione.zRsData = "TaInte"
        Me.Nazione.zTipo = GetType(String)
        Me.Nazione.zToolTipDescrizione = Nothing
        '
        'Piva
        '
        Me.Piva.BackColor = System.Drawing.Color.Transparent
        Me.Piva.Location = New System.Drawing.Point(130, 207)
        Me.Piva.Name = "Piva"
        Me.Piva.Size = New System.Drawing.Size(186, 40)
        Me.Piva.TabIndex = 108
        Me.Piva.Value = ""
        Me.Piva.zAllineaDx = True
        Me.Piva.zCaption = "Partita IVA"
        Me.Piva.zColoreBlu = False
        Me.Piva.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Piva.zLunLabel = 50
        Me.Piva.zMaiuscolo = False
        Me.Piva.zMaxDecimali = -1
        Me.Piva.zMaxLength = 32767
        Me.Piva.zMultiLine = False
        Me.Piva.zNomeCampoField = Nothing
        Me.Piva.zNumDecimali = 2
        Me.Piva.zPriorita = 0
        Me.Piva.zRsData = "TaInte"
        Me.Piva.zTipo = GetType(String)
        Me.Piva.zToolTipDescrizione = Nothing
        '
        'IdNazione
        '
        Me.IdNazione.BackColor = System.Drawing.Color.Transparent
        Me.IdNazione.Location = New System.Drawing.Point(442, 188)
        Me.IdNazione.Name = "IdNazione"
        Me.IdNazione.Size = New System.Drawing.Size(56, 23)
        Me.IdNazione.TabIndex = 729
        Me.IdNazione.Value = ""
        Me.IdNazione.zAllineaDx = False
        Me.IdNazione.zCaption = "IdNazione"
        Me.IdNazione.zColoreBlu = False
        Me.IdNazione.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.IdNazione.zEsceAncheSeNonEsiste = False
        Me.IdNazione.zEventoBinocolo = False
        Me.IdNazione.zINIfile = ""
        Me.IdNazione.zLunCod = 30
        Me.IdNazione.zLunLabel = 0
        Me.IdNazione.zMaiuscolo = True
        Me.IdNazione.zMaxLength = 32767
        Me.IdNazione.zNomeCampoDescr = "Descrizione"
        Me.IdNazione.zNomeCampoDescr1 = ""
        Me.IdNazione.zNomeCampoField = ""
        Me.IdNazione.zNomeCampoIngresso = "Cod"
        Me.IdNazione.zObbligatorio = False
        Me.IdNazione.zOrderBy = "cod"
        Me.IdNazione.zOrdineDescrescente = False
        Me.IdNazione.zPriorita = 0
        Me.IdNazione.zRecordSource = "Select * from Nazioni"
        Me.IdNazione.zRsData = "TaInte"
        Me.IdNazione.zSt = Nothing
        Me.IdNazione.zTipo = GetType(String)
        Me.IdNazione.zTitolo = "Nazioni"
        Me.IdNazione.zToolTipDescrizione = Nothing
        Me.IdNazione.zTrePt = False
        '
        'LabelPippo
        '
        Me.LabelPippo.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelPippo.Location = New System.Drawing.Point(496, 185)
        Me.LabelPippo.Name = "LabelPippo"
        Me.LabelPippo.Size = New System.Drawing.Size(250, 28)
        Me.LabelPippo.TabIndex = 731
        Me.LabelPippo.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelPippo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.LabelPippo.zText = "'Nazione' non utilizzato in fattura elettronica" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Sigla nazione': in fattura ele" & _
    "ttr., se in bianco, viene utilizzato 'idPaese'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ""
        Me.LabelPippo.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'CodFisc
        '
        Me.CodFisc.BackColor = System.Drawing.Color.Transparent
        Me.CodFisc.Location = New System.Drawing.Point(321, 208)
        Me.CodFisc.Name = "CodFisc"
        Me.CodFisc.Size = New System.Drawing.Size(238, 36)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
