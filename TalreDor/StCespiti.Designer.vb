<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StCespiti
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StCespiti))
        Me.DaCategoria = New BrariZa.Rt()
        Me.ConfermaStampa = New BrariZa.Bottone(Me.components)
        Me.AaCategoria = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pVisualizza = New BrariZa.Bottone(Me.components)
        Me.FinoAllAnno = New BrariZa.iDatiText()
        Me.OptSchedaStorica = New System.Windows.Forms.RadioButton()
        Me.OptSoloTotali = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OptPerDescrizione = New System.Windows.Forms.RadioButton()
        Me.OptPerCodice = New System.Windows.Forms.RadioButton()
        Me.OptPerDataEntrInFunz = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EscludoDismessi = New BrariZa.iDatiText()
        Me.EscludoAmmCompl = New BrariZa.iDatiText()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.NPrimaPag = New BrariZa.iDatiText()
        Me.FrameImpostazioniCespiti = New BrariZa.Frame()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CespitiUltAnnoStampatoDefinitivo = New BrariZa.iDatiText()
        Me.PCespitiUltAnnoAggiorna = New BrariZa.Bottone(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelUltAnno = New System.Windows.Forms.Label()
        Me.Frame1 = New BrariZa.Frame()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SoloCespite = New BrariZa.Rt()
        Me.SoloCdC = New BrariZa.iDatiText()
        Me.CkMpuRe2 = New System.Windows.Forms.CheckBox()
        Me.pTestStampa = New System.Windows.Forms.Button()
        Me.NoTot = New System.Windows.Forms.CheckBox()
        Me.CkOrizz = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.FrameImpostazioniCespiti.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DaCategoria
        '
        Me.DaCategoria.BackColor = System.Drawing.Color.Transparent
        Me.DaCategoria.Location = New System.Drawing.Point(33, 174)
        Me.DaCategoria.Name = "DaCategoria"
        Me.DaCategoria.Size = New System.Drawing.Size(435, 23)
        Me.DaCategoria.TabIndex = 56
        Me.DaCategoria.Value = ""
        Me.DaCategoria.zAllineaDx = False
        Me.DaCategoria.zCaption = "Da categoria"
        Me.DaCategoria.zColoreBlu = False
        Me.DaCategoria.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.DaCategoria.zEsceAncheSeNonEsiste = False
        Me.DaCategoria.zEventoBinocolo = False
        Me.DaCategoria.zINIfile = ""
        Me.DaCategoria.zLunCod = 60
        Me.DaCategoria.zLunLabel = 90
        Me.DaCategoria.zMaiuscolo = True
        Me.DaCategoria.zMaxLength = 32767
        Me.DaCategoria.zNomeCampoDescr = "Descrizione"
        Me.DaCategoria.zNomeCampoDescr1 = ""
        Me.DaCategoria.zNomeCampoField = "conto"
        Me.DaCategoria.zNomeCampoIngresso = "cod"
        Me.DaCategoria.zObbligatorio = False
        Me.DaCategoria.zOrderBy = "cod"
        Me.DaCategoria.zOrdineDescrescente = False
        Me.DaCategoria.zPriorita = 0
        Me.DaCategoria.zRecordSource = "Select * from CategorieCespiti"
        Me.DaCategoria.zRsData = ""
        Me.DaCategoria.zSt = Nothing
        Me.DaCategoria.zTipo = GetType(String)
        Me.DaCategoria.zTitolo = "Inrerrogazione conti"
        Me.DaCategoria.zToolTipDescrizione = Nothing
        Me.DaCategoria.zTrePt = False
        '
        'ConfermaStampa
        '
        Me.ConfermaStampa.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfermaStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ConfermaStampa.ForeColor = System.Drawing.Color.Blue
        Me.ConfermaStampa.Image = CType(resources.GetObject("ConfermaStampa.Image"), System.Drawing.Image)
        Me.ConfermaStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaStampa.Location = New System.Drawing.Point(231, 441)
        Me.ConfermaStampa.Name = "ConfermaStampa"
        Me.ConfermaStampa.Size = New System.Drawing.Size(96, 33)
        Me.ConfermaStampa.TabIndex = 62
        Me.ConfermaStampa.Text = "Stampa"
        Me.ConfermaStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfermaStampa.UseVisualStyleBackColor = True
        Me.ConfermaStampa.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.ConfermaStampa.zTred = False
        '
        'AaCategoria
        '
        Me.AaCategoria.BackColor = System.Drawing.Color.Transparent
        Me.AaCategoria.Location = New System.Drawing.Point(33, 201)
        Me.AaCategoria.Name = "AaCategoria"
        Me.AaCategoria.Size = New System.Drawing.Size(435, 23)
        Me.AaCategoria.TabIndex = 70
        Me.AaCategoria.Value = ""
        Me.AaCategoria.zAllineaDx = False
        Me.AaCategoria.zCaption = "A categoria"
        Me.AaCategoria.zColoreBlu = False
        Me.AaCategoria.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AaCategoria.zEsceAncheSeNonEsiste = False
        Me.AaCategoria.zEventoBinocolo = False
        Me.AaCategoria.zINIfile = ""
        Me.AaCategoria.zLunCod = 60
        Me.AaCategoria.zLunLabel = 90
        Me.AaCategoria.zMaiuscolo = True
        Me.AaCategoria.zMaxLength = 32767
        Me.AaCategoria.zNomeCampoDescr = "Descrizione"
        Me.AaCategoria.zNomeCampoDescr1 = ""
        Me.AaCategoria.zNomeCampoField = "conto"
        Me.AaCategoria.zNomeCampoIngresso = "cod"
        Me.AaCategoria.zObbligatorio = False
        Me.AaCategoria.zOrderBy = "cod"
        Me.AaCategoria.zOrdineDescrescente = False
        Me.AaCategoria.zPriorita = 0
        Me.AaCategoria.zRecordSource = "Select * from CategorieCespiti"
        Me.AaCategoria.zRsData = ""
        Me.AaCategoria.zSt = Nothing
        Me.AaCategoria.zTipo = GetType(String)
        Me.AaCategoria.zTitolo = "Inrerrogazione conti"
        Me.AaCategoria.zToolTipDescrizione = Nothing
        Me.AaCategoria.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(566, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.McHelp1.zFileDaAprire = "zCespiti-McHelp.html#Stampa"
        '
        'pVisualizza
        '
        Me.pVisualizza.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizza.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizza.Image = CType(resources.GetObject("pVisualizza.Image"), System.Drawing.Image)
        Me.pVisualizza.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizza.Location = New System.Drawing.Point(34, 441)
        Me.pVisualizza.Name = "pVisualizza"
        Me.pVisualizza.Size = New System.Drawing.Size(140, 33)
        Me.pVisualizza.TabIndex = 519
        Me.pVisualizza.Text = "Visualizza"
        Me.pVisualizza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizza.UseVisualStyleBackColor = True
        Me.pVisualizza.zTipo = BrariZa.Bottone.TipiBottone.Visualizza
        Me.pVisualizza.zTred = False
        '
        'FinoAllAnno
        '
        Me.FinoAllAnno.BackColor = System.Drawing.Color.Transparent
        Me.FinoAllAnno.Location = New System.Drawing.Point(33, 144)
        Me.FinoAllAnno.Name = "FinoAllAnno"
        Me.FinoAllAnno.Size = New System.Drawing.Size(397, 24)
        Me.FinoAllAnno.TabIndex = 520
        Me.FinoAllAnno.Value = ""
        Me.FinoAllAnno.zAllineaDx = False
        Me.FinoAllAnno.zCaption = "Considero gli ammortamenti registrati fino all'anno"
        Me.FinoAllAnno.zColoreBlu = False
        Me.FinoAllAnno.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.FinoAllAnno.zLunLabel = 340
        Me.FinoAllAnno.zMaiuscolo = False
        Me.FinoAllAnno.zMaxDecimali = -1
        Me.FinoAllAnno.zMaxLength = 32767
        Me.FinoAllAnno.zMultiLine = False
        Me.FinoAllAnno.zNomeCampoField = ""
        Me.FinoAllAnno.zNumDecimali = 2
        Me.FinoAllAnno.zPriorita = 0
        Me.FinoAllAnno.zRsData = ""
        Me.FinoAllAnno.zTipo = GetType(Short)
        Me.FinoAllAnno.zToolTipDescrizione = Nothing
        '
        'OptSchedaStorica
        '
        Me.OptSchedaStorica.AutoSize = True
        Me.OptSchedaStorica.Checked = True
        Me.OptSchedaStorica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSchedaStorica.Location = New System.Drawing.Point(108, 5)
        Me.OptSchedaStorica.Name = "OptSchedaStorica"
        Me.OptSchedaStorica.Size = New System.Drawing.Size(116, 20)
        Me.OptSchedaStorica.TabIndex = 521
        Me.OptSchedaStorica.TabStop = True
        Me.OptSchedaStorica.Text = "Scheda storica"
        Me.OptSchedaStorica.UseVisualStyleBackColor = True
        '
        'OptSoloTotali
        '
        Me.OptSoloTotali.AutoSize = True
        Me.OptSoloTotali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloTotali.Location = New System.Drawing.Point(230, 5)
        Me.OptSoloTotali.Name = "OptSoloTotali"
        Me.OptSoloTotali.Size = New System.Drawing.Size(63, 20)
        Me.OptSoloTotali.TabIndex = 522
        Me.OptSoloTotali.Text = "Totali "
        Me.OptSoloTotali.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 16)
        Me.Label1.TabIndex = 523
        Me.Label1.Text = "Tipo di stampa:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OptPerDescrizione)
        Me.Panel1.Controls.Add(Me.OptPerCodice)
        Me.Panel1.Controls.Add(Me.OptPerDataEntrInFunz)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(31, 352)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 28)
        Me.Panel1.TabIndex = 524
        '
        'OptPerDescrizione
        '
        Me.OptPerDescrizione.AutoSize = True
        Me.OptPerDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerDescrizione.Location = New System.Drawing.Point(229, 4)
        Me.OptPerDescrizione.Name = "OptPerDescrizione"
        Me.OptPerDescrizione.Size = New System.Drawing.Size(144, 20)
        Me.OptPerDescrizione.TabIndex = 527
        Me.OptPerDescrizione.Text = "Descrizione cespite"
        Me.OptPerDescrizione.UseVisualStyleBackColor = True
        '
        'OptPerCodice
        '
        Me.OptPerCodice.AutoSize = True
        Me.OptPerCodice.Checked = True
        Me.OptPerCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerCodice.Location = New System.Drawing.Point(107, 4)
        Me.OptPerCodice.Name = "OptPerCodice"
        Me.OptPerCodice.Size = New System.Drawing.Size(116, 20)
        Me.OptPerCodice.TabIndex = 526
        Me.OptPerCodice.TabStop = True
        Me.OptPerCodice.Text = "Codice cespite"
        Me.OptPerCodice.UseVisualStyleBackColor = True
        '
        'OptPerDataEntrInFunz
        '
        Me.OptPerDataEntrInFunz.AutoSize = True
        Me.OptPerDataEntrInFunz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerDataEntrInFunz.Location = New System.Drawing.Point(385, 4)
        Me.OptPerDataEntrInFunz.Name = "OptPerDataEntrInFunz"
        Me.OptPerDataEntrInFunz.Size = New System.Drawing.Size(164, 20)
        Me.OptPerDataEntrInFunz.TabIndex = 525
        Me.OptPerDataEntrInFunz.Text = "Data entrata in funzione"
        Me.OptPerDataEntrInFunz.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 524
        Me.Label2.Text = "Ordinamento:"
        '
        'EscludoDismessi
        '
        Me.EscludoDismessi.BackColor = System.Drawing.Color.Transparent
        Me.EscludoDismessi.Location = New System.Drawing.Point(388, 284)
        Me.EscludoDismessi.Name = "EscludoDismessi"
        Me.EscludoDismessi.Size = New System.Drawing.Size(153, 32)
        Me.EscludoDismessi.TabIndex = 525
        Me.EscludoDismessi.Value = ""
        Me.EscludoDismessi.Visible = False
        Me.EscludoDismessi.zAllineaDx = False
        Me.EscludoDismessi.zCaption = "Escludo cespiti dismessi  negli anni precedenti"
        Me.EscludoDismessi.zColoreBlu = False
        Me.EscludoDismessi.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.EscludoDismessi.zLunLabel = 320
        Me.EscludoDismessi.zMaiuscolo = False
        Me.EscludoDismessi.zMaxDecimali = -1
        Me.EscludoDismessi.zMaxLength = 32767
        Me.EscludoDismessi.zMultiLine = False
        Me.EscludoDismessi.zNomeCampoField = ""
        Me.EscludoDismessi.zNumDecimali = 2
        Me.EscludoDismessi.zPriorita = 0
        Me.EscludoDismessi.zRsData = ""
        Me.EscludoDismessi.zTipo = GetType(Boolean)
        Me.EscludoDismessi.zToolTipDescrizione = Nothing
        '
        'EscludoAmmCompl
        '
        Me.EscludoAmmCompl.BackColor = System.Drawing.Color.Transparent
        Me.EscludoAmmCompl.Location = New System.Drawing.Point(35, 287)
        Me.EscludoAmmCompl.Name = "EscludoAmmCompl"
        Me.EscludoAmmCompl.Size = New System.Drawing.Size(349, 23)
        Me.EscludoAmmCompl.TabIndex = 526
        Me.EscludoAmmCompl.Value = ""
        Me.EscludoAmmCompl.zAllineaDx = False
        Me.EscludoAmmCompl.zCaption = "Escludo cespiti con ammortamento completato negli anni precedenti"
        Me.EscludoAmmCompl.zColoreBlu = False
        Me.EscludoAmmCompl.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.EscludoAmmCompl.zLunLabel = 320
        Me.EscludoAmmCompl.zMaiuscolo = False
        Me.EscludoAmmCompl.zMaxDecimali = -1
        Me.EscludoAmmCompl.zMaxLength = 32767
        Me.EscludoAmmCompl.zMultiLine = False
        Me.EscludoAmmCompl.zNomeCampoField = ""
        Me.EscludoAmmCompl.zNumDecimali = 2
        Me.EscludoAmmCompl.zPriorita = 0
        Me.EscludoAmmCompl.zRsData = ""
        Me.EscludoAmmCompl.zTipo = GetType(Boolean)
        Me.EscludoAmmCompl.zToolTipDescrizione = Nothing
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.OptSoloTotali)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.OptSchedaStorica)
        Me.Panel4.Location = New System.Drawing.Point(30, 316)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(297, 30)
        Me.Panel4.TabIndex = 527
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(33, 395)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(193, 23)
        Me.NPrimaPag.TabIndex = 528
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "Numero prima pagina n."
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.Media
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
        'FrameImpostazioniCespiti
        '
        Me.FrameImpostazioniCespiti.Controls.Add(Me.Label4)
        Me.FrameImpostazioniCespiti.Controls.Add(Me.CespitiUltAnnoStampatoDefinitivo)
        Me.FrameImpostazioniCespiti.Controls.Add(Me.PCespitiUltAnnoAggiorna)
        Me.FrameImpostazioniCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniCespiti.Location = New System.Drawing.Point(33, 491)
        Me.FrameImpostazioniCespiti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImpostazioniCespiti.Name = "FrameImpostazioniCespiti"
        Me.FrameImpostazioniCespiti.Size = New System.Drawing.Size(546, 82)
        Me.FrameImpostazioniCespiti.TabIndex = 529
        Me.FrameImpostazioniCespiti.zCaption = ""
        Me.FrameImpostazioniCespiti.zColore = System.Drawing.Color.Transparent
        Me.FrameImpostazioniCespiti.zColoreLabel = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.FrameImpostazioniCespiti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniCespiti.zSpessoreBordo = 1
        Me.FrameImpostazioniCespiti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImpostazioniCespiti.zTred = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Label4.Location = New System.Drawing.Point(11, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(417, 32)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Dopo aver stampato DEFINITIVAMENTE il registro cespiti dell'anno: digitare l'anno e premere 'Conferma aggiornamento anno'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " "
        '
        'CespitiUltAnnoStampatoDefinitivo
        '
        Me.CespitiUltAnnoStampatoDefinitivo.BackColor = System.Drawing.Color.Transparent
        Me.CespitiUltAnnoStampatoDefinitivo.Location = New System.Drawing.Point(11, 47)
        Me.CespitiUltAnnoStampatoDefinitivo.Name = "CespitiUltAnnoStampatoDefinitivo"
        Me.CespitiUltAnnoStampatoDefinitivo.Size = New System.Drawing.Size(296, 24)
        Me.CespitiUltAnnoStampatoDefinitivo.TabIndex = 14
        Me.CespitiUltAnnoStampatoDefinitivo.Value = ""
        Me.CespitiUltAnnoStampatoDefinitivo.zAllineaDx = False
        Me.CespitiUltAnnoStampatoDefinitivo.zCaption = "Ultimo anno stampato definitivamente"
        Me.CespitiUltAnnoStampatoDefinitivo.zColoreBlu = False
        Me.CespitiUltAnnoStampatoDefinitivo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.CespitiUltAnnoStampatoDefinitivo.zLunLabel = 245
        Me.CespitiUltAnnoStampatoDefinitivo.zMaiuscolo = False
        Me.CespitiUltAnnoStampatoDefinitivo.zMaxDecimali = -1
        Me.CespitiUltAnnoStampatoDefinitivo.zMaxLength = 32767
        Me.CespitiUltAnnoStampatoDefinitivo.zMultiLine = False
        Me.CespitiUltAnnoStampatoDefinitivo.zNomeCampoField = Nothing
        Me.CespitiUltAnnoStampatoDefinitivo.zNumDecimali = 2
        Me.CespitiUltAnnoStampatoDefinitivo.zPriorita = 0
        Me.CespitiUltAnnoStampatoDefinitivo.zRsData = ""
        Me.CespitiUltAnnoStampatoDefinitivo.zTipo = GetType(Short)
        Me.CespitiUltAnnoStampatoDefinitivo.zToolTipDescrizione = Nothing
        '
        'PCespitiUltAnnoAggiorna
        '
        Me.PCespitiUltAnnoAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PCespitiUltAnnoAggiorna.ForeColor = System.Drawing.Color.Black
        Me.PCespitiUltAnnoAggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PCespitiUltAnnoAggiorna.Location = New System.Drawing.Point(316, 42)
        Me.PCespitiUltAnnoAggiorna.Name = "PCespitiUltAnnoAggiorna"
        Me.PCespitiUltAnnoAggiorna.Size = New System.Drawing.Size(218, 31)
        Me.PCespitiUltAnnoAggiorna.TabIndex = 15
        Me.PCespitiUltAnnoAggiorna.Text = "Conferma aggiornamento anno"
        Me.PCespitiUltAnnoAggiorna.UseVisualStyleBackColor = True
        Me.PCespitiUltAnnoAggiorna.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PCespitiUltAnnoAggiorna.zTred = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Label3.Location = New System.Drawing.Point(13, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(509, 48)
        Me.Label3.TabIndex = 530
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'LabelUltAnno
        '
        Me.LabelUltAnno.AutoSize = True
        Me.LabelUltAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUltAnno.Location = New System.Drawing.Point(407, 38)
        Me.LabelUltAnno.Name = "LabelUltAnno"
        Me.LabelUltAnno.Size = New System.Drawing.Size(101, 16)
        Me.LabelUltAnno.TabIndex = 531
        Me.LabelUltAnno.Text = "LabelUltAnno"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.LabelUltAnno)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(33, 61)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(546, 65)
        Me.Frame1.TabIndex = 532
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Label5.Location = New System.Drawing.Point(226, 397)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(407, 23)
        Me.Label5.TabIndex = 533
        Me.Label5.Text = "se si stampa a blocchi di categorie si può forzare il numero di pagina di partenza"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(192, 64, 0)
        Me.Label6.Location = New System.Drawing.Point(436, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(203, 32)
        Me.Label6.TabIndex = 534
        Me.Label6.Text = "viene proposto l'anno della più recente registrazione sull'archivio cespiti"
        '
        'SoloCespite
        '
        Me.SoloCespite.BackColor = System.Drawing.Color.Transparent
        Me.SoloCespite.Location = New System.Drawing.Point(33, 259)
        Me.SoloCespite.Name = "SoloCespite"
        Me.SoloCespite.Size = New System.Drawing.Size(508, 23)
        Me.SoloCespite.TabIndex = 535
        Me.SoloCespite.Value = ""
        Me.SoloCespite.zAllineaDx = False
        Me.SoloCespite.zCaption = "Solo Cespite"
        Me.SoloCespite.zColoreBlu = False
        Me.SoloCespite.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.SoloCespite.zEsceAncheSeNonEsiste = False
        Me.SoloCespite.zEventoBinocolo = False
        Me.SoloCespite.zINIfile = ""
        Me.SoloCespite.zLunCod = 100
        Me.SoloCespite.zLunLabel = 90
        Me.SoloCespite.zMaiuscolo = True
        Me.SoloCespite.zMaxLength = 32767
        Me.SoloCespite.zNomeCampoDescr = "Descrizione"
        Me.SoloCespite.zNomeCampoDescr1 = ""
        Me.SoloCespite.zNomeCampoField = "conto"
        Me.SoloCespite.zNomeCampoIngresso = "cod"
        Me.SoloCespite.zObbligatorio = False
        Me.SoloCespite.zOrderBy = "cod"
        Me.SoloCespite.zOrdineDescrescente = False
        Me.SoloCespite.zPriorita = 0
        Me.SoloCespite.zRecordSource = "Select * from zCespiti"
        Me.SoloCespite.zRsData = ""
        Me.SoloCespite.zSt = Nothing
        Me.SoloCespite.zTipo = GetType(String)
        Me.SoloCespite.zTitolo = "Inrerrogazione conti"
        Me.SoloCespite.zToolTipDescrizione = Nothing
        Me.SoloCespite.zTrePt = False
        '
        'SoloCdC
        '
        Me.SoloCdC.BackColor = System.Drawing.Color.Transparent
        Me.SoloCdC.Location = New System.Drawing.Point(33, 227)
        Me.SoloCdC.Name = "SoloCdC"
        Me.SoloCdC.Size = New System.Drawing.Size(141, 28)
        Me.SoloCdC.TabIndex = 536
        Me.SoloCdC.Value = ""
        Me.SoloCdC.zAllineaDx = False
        Me.SoloCdC.zCaption = "Solo centro di costo"
        Me.SoloCdC.zColoreBlu = False
        Me.SoloCdC.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloCdC.zLunLabel = 90
        Me.SoloCdC.zMaiuscolo = True
        Me.SoloCdC.zMaxDecimali = -1
        Me.SoloCdC.zMaxLength = 32767
        Me.SoloCdC.zMultiLine = False
        Me.SoloCdC.zNomeCampoField = ""
        Me.SoloCdC.zNumDecimali = 2
        Me.SoloCdC.zPriorita = 0
        Me.SoloCdC.zRsData = ""
        Me.SoloCdC.zTipo = GetType(String)
        Me.SoloCdC.zToolTipDescrizione = Nothing
        '
        'CkMpuRe2
        '
        Me.CkMpuRe2.AutoSize = True
        Me.CkMpuRe2.Checked = True
        Me.CkMpuRe2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkMpuRe2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkMpuRe2.Location = New System.Drawing.Point(443, 428)
        Me.CkMpuRe2.Name = "CkMpuRe2"
        Me.CkMpuRe2.Size = New System.Drawing.Size(63, 14)
        Me.CkMpuRe2.TabIndex = 537
        Me.CkMpuRe2.Text = "CkMpuRe2"
        Me.CkMpuRe2.UseVisualStyleBackColor = True
        Me.CkMpuRe2.Visible = False
        '
        'pTestStampa
        '
        Me.pTestStampa.ForeColor = System.Drawing.Color.Blue
        Me.pTestStampa.Location = New System.Drawing.Point(671, 438)
        Me.pTestStampa.Name = "pTestStampa"
        Me.pTestStampa.Size = New System.Drawing.Size(15, 28)
        Me.pTestStampa.TabIndex = 538
        Me.pTestStampa.Text = "TestStampa"
        Me.pTestStampa.UseVisualStyleBackColor = True
        '
        'NoTot
        '
        Me.NoTot.AutoSize = True
        Me.NoTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoTot.Location = New System.Drawing.Point(40, 426)
        Me.NoTot.Name = "NoTot"
        Me.NoTot.Size = New System.Drawing.Size(134, 17)
        Me.NoTot.TabIndex = 539
        Me.NoTot.Text = "esportaz.xsl (solo totali)"
        Me.NoTot.UseVisualStyleBackColor = True
        '
        'CkOrizz
        '
        Me.CkOrizz.AutoSize = True
        Me.CkOrizz.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkOrizz.Location = New System.Drawing.Point(192, 452)
        Me.CkOrizz.Name = "CkOrizz"
        Me.CkOrizz.Size = New System.Drawing.Size(43, 14)
        Me.CkOrizz.TabIndex = 540
        Me.CkOrizz.Text = "orizz."
        Me.CkOrizz.UseVisualStyleBackColor = True
        '
        'StCespiti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 582)
        Me.Controls.Add(Me.ConfermaStampa)
        Me.Controls.Add(Me.CkOrizz)
        Me.Controls.Add(Me.pVisualizza)
        Me.Controls.Add(Me.NoTot)
        Me.Controls.Add(Me.pTestStampa)
        Me.Controls.Add(Me.CkMpuRe2)
        Me.Controls.Add(Me.SoloCdC)
        Me.Controls.Add(Me.SoloCespite)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.NPrimaPag)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.EscludoDismessi)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.EscludoAmmCompl)
        Me.Controls.Add(Me.FrameImpostazioniCespiti)
        Me.Controls.Add(Me.FinoAllAnno)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaCategoria)
        Me.Controls.Add(Me.DaCategoria)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StCespiti"
        Me.Text = "Stampe cespiti e registro beni ammortizzabili"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.FrameImpostazioniCespiti.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents DaCategoria As BrariZa.Rt
    Friend WithEvents ConfermaStampa As BrariZa.Bottone
    Friend WithEvents AaCategoria As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pVisualizza As BrariZa.Bottone
    Friend WithEvents FinoAllAnno As BrariZa.iDatiText
    Friend WithEvents OptSchedaStorica As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloTotali As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptPerDataEntrInFunz As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OptPerDescrizione As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerCodice As System.Windows.Forms.RadioButton
    Friend WithEvents EscludoDismessi As BrariZa.iDatiText
    Friend WithEvents EscludoAmmCompl As BrariZa.iDatiText
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents FrameImpostazioniCespiti As BrariZa.Frame
    Friend WithEvents PCespitiUltAnnoAggiorna As BrariZa.Bottone
    Friend WithEvents CespitiUltAnnoStampatoDefinitivo As BrariZa.iDatiText
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelUltAnno As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SoloCespite As BrariZa.Rt
    Friend WithEvents SoloCdC As BrariZa.iDatiText
    Friend WithEvents CkMpuRe2 As System.Windows.Forms.CheckBox
    Friend WithEvents pTestStampa As System.Windows.Forms.Button
    Friend WithEvents NoTot As System.Windows.Forms.CheckBox
    Friend WithEvents CkOrizz As System.Windows.Forms.CheckBox
End Class
