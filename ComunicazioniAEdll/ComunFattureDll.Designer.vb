Partial Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents McTab2 As BrariZa.McTab
    Friend WithEvents TabDatiFatture As BrariZa.McTabPage
    Friend WithEvents TabDatiDitta As BrariZa.McTabPage
    Friend WithEvents FrameRiga As BrariZa.Frame
    Friend WithEvents GrRighe As System.Windows.Forms.DataGridView
    Public WithEvents Licenza As System.Windows.Forms.Label
    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents pChiudi As System.Windows.Forms.Button
    Friend WithEvents LabelIstruzioni As System.Windows.Forms.Label
    Friend WithEvents PanelRiga As System.Windows.Forms.Panel
    Friend WithEvents IdPaese As ComunicazioniAEdll.iDatiX
    Friend WithEvents Comune As ComunicazioniAEdll.iDatiX
    Friend WithEvents Cognome As ComunicazioniAEdll.iDatiX
    Friend WithEvents Denominazione As ComunicazioniAEdll.iDatiX
    Friend WithEvents Nazione As ComunicazioniAEdll.iDatiX
    Friend WithEvents Provincia As ComunicazioniAEdll.iDatiX
    Friend WithEvents CAP As ComunicazioniAEdll.iDatiX
    Friend WithEvents NumeroCivico As ComunicazioniAEdll.iDatiX
    Friend WithEvents Indirizzo As ComunicazioniAEdll.iDatiX
    Friend WithEvents Nome As ComunicazioniAEdll.iDatiX
    Friend WithEvents CodiceFiscale As ComunicazioniAEdll.iDatiX
    Friend WithEvents PartitaIva As ComunicazioniAEdll.iDatiX
    Friend WithEvents Deducibile1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Detraibile1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Natura1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Imposta1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Aliquota1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents ImponibileImporto1 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Numero As ComunicazioniAEdll.iDatiX
    Friend WithEvents DataRegistrazione As ComunicazioniAEdll.iDatiX
    Friend WithEvents Data As ComunicazioniAEdll.iDatiX
    Friend WithEvents TipoDocumento As ComunicazioniAEdll.iDatiX
    Friend WithEvents Deducibile2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Detraibile2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Aliquota2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Natura2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents ImponibileImporto2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Imposta2 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Deducibile3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Detraibile3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Aliquota3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Natura3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents ImponibileImporto3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Imposta3 As ComunicazioniAEdll.iDatiX
    Friend WithEvents DteDtr As ComunicazioniAEdll.iDatiX
    Friend WithEvents PConfermaRiga As System.Windows.Forms.Button
    Friend WithEvents pEliminaRiga As System.Windows.Forms.Button
    Friend WithEvents InteDenominazione As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteIdPaese As ComunicazioniAEdll.iDatiX
    Friend WithEvents IntePartitaIva As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteComune As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteCodiceFiscale As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteNome As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteCognome As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteIndirizzo As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteNumeroCivico As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteNazione As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteCap As ComunicazioniAEdll.iDatiX
    Friend WithEvents InteProvincia As ComunicazioniAEdll.iDatiX
    Friend WithEvents FrameDatiDitta As BrariZa.Frame
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboNatura1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboTipoDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboAliquota1 As System.Windows.Forms.ComboBox
    Friend WithEvents McTab1 As BrariZa.McTab
    Friend WithEvents TabDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabelTitolo = New System.Windows.Forms.Label()
        Me.LabelIstruzioni = New System.Windows.Forms.Label()
        Me.Licenza = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.pChiudi = New System.Windows.Forms.Button()
        Me.OptDTEx = New System.Windows.Forms.RadioButton()
        Me.OptDTRx = New System.Windows.Forms.RadioButton()
        Me.pNuovoFile = New System.Windows.Forms.Button()
        Me.pImportaCsv = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelIstruzioniCSV = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NomeFileCsvDaTalreDor = New System.Windows.Forms.Label()
        Me.CkObbligoDatiSede = New System.Windows.Forms.CheckBox()
        Me.CheckStampo = New System.Windows.Forms.CheckBox()
        Me.FrameNuovo = New BrariZa.Frame()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GrdFiles = New System.Windows.Forms.DataGridView()
        Me.FrameApri = New BrariZa.Frame()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.IdFileAnnullamento = New BrariZa.iDatiText()
        Me.PivaAnnullamento = New BrariZa.iDatiText()
        Me.pAnnuallamento = New System.Windows.Forms.Button()
        Me.FrameAnnullamento = New BrariZa.Frame()
        Me.LabelMultiLine2 = New BrariZa.LabelMultiLine()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pLinkAgEntrate1 = New System.Windows.Forms.Label()
        Me.pLinkAgEntrate2 = New System.Windows.Forms.Label()
        Me.LabelMultiLine6 = New BrariZa.LabelMultiLine()
        Me.LabelMultiLine7 = New BrariZa.LabelMultiLine()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.InteProgressivoInvio = New ComunicazioniAEdll.iDatiX()
        Me.InteCodiceFiscaleDichiarante = New ComunicazioniAEdll.iDatiX()
        Me.InteCodiceCarica = New ComunicazioniAEdll.iDatiX()
        Me.ComboCodicecarica = New System.Windows.Forms.ComboBox()
        Me.InteIdPaese = New ComunicazioniAEdll.iDatiX()
        Me.IntePartitaIva = New ComunicazioniAEdll.iDatiX()
        Me.InteCodiceFiscale = New ComunicazioniAEdll.iDatiX()
        Me.InteDenominazione = New ComunicazioniAEdll.iDatiX()
        Me.InteNome = New ComunicazioniAEdll.iDatiX()
        Me.InteCognome = New ComunicazioniAEdll.iDatiX()
        Me.InteIndirizzo = New ComunicazioniAEdll.iDatiX()
        Me.InteNumeroCivico = New ComunicazioniAEdll.iDatiX()
        Me.InteCap = New ComunicazioniAEdll.iDatiX()
        Me.InteComune = New ComunicazioniAEdll.iDatiX()
        Me.InteProvincia = New ComunicazioniAEdll.iDatiX()
        Me.InteNazione = New ComunicazioniAEdll.iDatiX()
        Me.InteVersione = New ComunicazioniAEdll.iDatiX()
        Me.PanelDatiDitta = New System.Windows.Forms.Panel()
        Me.FrameDatiDitta = New BrariZa.Frame()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabDatiDitta = New BrariZa.McTabPage(Me.components)
        Me.DteDtr = New ComunicazioniAEdll.iDatiX()
        Me.IdPaese = New ComunicazioniAEdll.iDatiX()
        Me.ComboIdPaese = New System.Windows.Forms.ComboBox()
        Me.PartitaIva = New ComunicazioniAEdll.iDatiX()
        Me.CodiceFiscale = New ComunicazioniAEdll.iDatiX()
        Me.Denominazione = New ComunicazioniAEdll.iDatiX()
        Me.Nome = New ComunicazioniAEdll.iDatiX()
        Me.Cognome = New ComunicazioniAEdll.iDatiX()
        Me.Indirizzo = New ComunicazioniAEdll.iDatiX()
        Me.NumeroCivico = New ComunicazioniAEdll.iDatiX()
        Me.CAP = New ComunicazioniAEdll.iDatiX()
        Me.Comune = New ComunicazioniAEdll.iDatiX()
        Me.Provincia = New ComunicazioniAEdll.iDatiX()
        Me.ComboProvincia = New System.Windows.Forms.ComboBox()
        Me.Nazione = New ComunicazioniAEdll.iDatiX()
        Me.TipoDocumento = New ComunicazioniAEdll.iDatiX()
        Me.ComboTipoDocumento = New System.Windows.Forms.ComboBox()
        Me.Data = New ComunicazioniAEdll.iDatiX()
        Me.DataRegistrazione = New ComunicazioniAEdll.iDatiX()
        Me.Numero = New ComunicazioniAEdll.iDatiX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ImponibileImporto1 = New ComunicazioniAEdll.iDatiX()
        Me.Aliquota1 = New ComunicazioniAEdll.iDatiX()
        Me.ComboAliquota1 = New System.Windows.Forms.ComboBox()
        Me.Natura1 = New ComunicazioniAEdll.iDatiX()
        Me.ComboNatura1 = New System.Windows.Forms.ComboBox()
        Me.Imposta1 = New ComunicazioniAEdll.iDatiX()
        Me.Detraibile1 = New ComunicazioniAEdll.iDatiX()
        Me.Deducibile1 = New ComunicazioniAEdll.iDatiX()
        Me.EsigibilitaIVA1 = New ComunicazioniAEdll.iDatiX()
        Me.ComboEsigibilitaIVA1 = New System.Windows.Forms.ComboBox()
        Me.ImponibileImporto2 = New ComunicazioniAEdll.iDatiX()
        Me.Aliquota2 = New ComunicazioniAEdll.iDatiX()
        Me.ComboAliquota2 = New System.Windows.Forms.ComboBox()
        Me.Natura2 = New ComunicazioniAEdll.iDatiX()
        Me.ComboNatura2 = New System.Windows.Forms.ComboBox()
        Me.Imposta2 = New ComunicazioniAEdll.iDatiX()
        Me.Detraibile2 = New ComunicazioniAEdll.iDatiX()
        Me.Deducibile2 = New ComunicazioniAEdll.iDatiX()
        Me.EsigibilitaIVA2 = New ComunicazioniAEdll.iDatiX()
        Me.ComboEsigibilitaIVA2 = New System.Windows.Forms.ComboBox()
        Me.ImponibileImporto3 = New ComunicazioniAEdll.iDatiX()
        Me.Aliquota3 = New ComunicazioniAEdll.iDatiX()
        Me.ComboAliquota3 = New System.Windows.Forms.ComboBox()
        Me.Natura3 = New ComunicazioniAEdll.iDatiX()
        Me.ComboNatura3 = New System.Windows.Forms.ComboBox()
        Me.Imposta3 = New ComunicazioniAEdll.iDatiX()
        Me.Detraibile3 = New ComunicazioniAEdll.iDatiX()
        Me.Deducibile3 = New ComunicazioniAEdll.iDatiX()
        Me.EsigibilitaIVA3 = New ComunicazioniAEdll.iDatiX()
        Me.ComboEsigibilitaIVA3 = New System.Windows.Forms.ComboBox()
        Me.ImponibileImporto4 = New ComunicazioniAEdll.iDatiX()
        Me.Aliquota4 = New ComunicazioniAEdll.iDatiX()
        Me.ComboAliquota4 = New System.Windows.Forms.ComboBox()
        Me.Natura4 = New ComunicazioniAEdll.iDatiX()
        Me.ComboNatura4 = New System.Windows.Forms.ComboBox()
        Me.Imposta4 = New ComunicazioniAEdll.iDatiX()
        Me.Detraibile4 = New ComunicazioniAEdll.iDatiX()
        Me.Deducibile4 = New ComunicazioniAEdll.iDatiX()
        Me.EsigibilitaIVA4 = New ComunicazioniAEdll.iDatiX()
        Me.ComboEsigibilitaIVA4 = New System.Windows.Forms.ComboBox()
        Me.PanelRiga = New System.Windows.Forms.Panel()
        Me.PConfermaRiga = New System.Windows.Forms.Button()
        Me.pEliminaRiga = New System.Windows.Forms.Button()
        Me.pChiudiRiga = New System.Windows.Forms.Button()
        Me.FrameRiga = New BrariZa.Frame()
        Me.pNuovaRiga = New System.Windows.Forms.Button()
        Me.pOrdinaPerPiva = New System.Windows.Forms.Button()
        Me.CkDuplicoFattura = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GrRighe = New System.Windows.Forms.DataGridView()
        Me.TabDatiFatture = New BrariZa.McTabPage(Me.components)
        Me.pIndietro = New System.Windows.Forms.Button()
        Me.pDatiDitta = New System.Windows.Forms.Button()
        Me.pDatiFatture = New System.Windows.Forms.Button()
        Me.NomeFileDs = New ComunicazioniAEdll.iDatiX()
        Me.pConferma = New System.Windows.Forms.Button()
        Me.Descrizione = New ComunicazioniAEdll.iDatiX()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.McTab2 = New BrariZa.McTab()
        Me.TabDati = New BrariZa.McTabPage(Me.components)
        Me.McTab1 = New BrariZa.McTab()
        Me.DirectorySearcher1 = New System.DirectoryServices.DirectorySearcher()
        Me.FrameNuovo.SuspendLayout()
        CType(Me.GrdFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameApri.SuspendLayout()
        Me.FrameAnnullamento.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.PanelDatiDitta.SuspendLayout()
        Me.FrameDatiDitta.SuspendLayout()
        Me.TabDatiDitta.SuspendLayout()
        Me.PanelRiga.SuspendLayout()
        Me.FrameRiga.SuspendLayout()
        CType(Me.GrRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDatiFatture.SuspendLayout()
        Me.McTab2.SuspendLayout()
        Me.TabDati.SuspendLayout()
        Me.McTab1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelTitolo
        '
        Me.LabelTitolo.AutoSize = True
        Me.LabelTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitolo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelTitolo.Location = New System.Drawing.Point(138, 18)
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Size = New System.Drawing.Size(563, 18)
        Me.LabelTitolo.TabIndex = 1
        Me.LabelTitolo.Text = "Comunicazione dati fatture emesse e ricevute"
        '
        'LabelIstruzioni
        '
        Me.LabelIstruzioni.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelIstruzioni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelIstruzioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIstruzioni.ForeColor = System.Drawing.Color.White
        Me.LabelIstruzioni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelIstruzioni.Location = New System.Drawing.Point(3, 7)
        Me.LabelIstruzioni.Name = "LabelIstruzioni"
        Me.LabelIstruzioni.Size = New System.Drawing.Size(129, 34)
        Me.LabelIstruzioni.TabIndex = 2
        Me.LabelIstruzioni.Text = "Vedi ISTRUZIONI d'uso"
        '
        'Licenza
        '
        Me.Licenza.AutoSize = True
        Me.Licenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Licenza.ForeColor = System.Drawing.Color.Black
        Me.Licenza.Location = New System.Drawing.Point(664, 1)
        Me.Licenza.Name = "Licenza"
        Me.Licenza.Size = New System.Drawing.Size(37, 12)
        Me.Licenza.TabIndex = 3
        Me.Licenza.Text = "Licenza"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(733, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 14)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = ""
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(760, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 14)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = ""
        '
        'pChiudi
        '
        Me.pChiudi.Location = New System.Drawing.Point(830, 622)
        Me.pChiudi.Name = "pChiudi"
        Me.pChiudi.Size = New System.Drawing.Size(53, 35)
        Me.pChiudi.TabIndex = 6
        Me.pChiudi.Text = "Chiudi"
        Me.pChiudi.UseVisualStyleBackColor = True
        '
        'OptDTEx
        '
        Me.OptDTEx.AutoSize = True
        Me.OptDTEx.Location = New System.Drawing.Point(15, 8)
        Me.OptDTEx.Name = "OptDTEx"
        Me.OptDTEx.Size = New System.Drawing.Size(140, 17)
        Me.OptDTEx.TabIndex = 7
        Me.OptDTEx.Text = "Fatture emesse (DTE)"
        Me.OptDTEx.UseVisualStyleBackColor = True
        '
        'OptDTRx
        '
        Me.OptDTRx.AutoSize = True
        Me.OptDTRx.Location = New System.Drawing.Point(200, 8)
        Me.OptDTRx.Name = "OptDTRx"
        Me.OptDTRx.Size = New System.Drawing.Size(152, 17)
        Me.OptDTRx.TabIndex = 8
        Me.OptDTRx.Text = "Fatture ricevute (DTR)"
        Me.OptDTRx.UseVisualStyleBackColor = True
        '
        'pNuovoFile
        '
        Me.pNuovoFile.Location = New System.Drawing.Point(15, 22)
        Me.pNuovoFile.Name = "pNuovoFile"
        Me.pNuovoFile.Size = New System.Drawing.Size(220, 35)
        Me.pNuovoFile.TabIndex = 9
        Me.pNuovoFile.Text = "Nuovo invio"
        Me.pNuovoFile.UseVisualStyleBackColor = True
        '
        'pImportaCsv
        '
        Me.pImportaCsv.Location = New System.Drawing.Point(15, 62)
        Me.pImportaCsv.Name = "pImportaCsv"
        Me.pImportaCsv.Size = New System.Drawing.Size(220, 35)
        Me.pImportaCsv.TabIndex = 10
        Me.pImportaCsv.Text = "Importa file csv"
        Me.pImportaCsv.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(15, 102)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 35)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Importa i csv di una cartella"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelIstruzioniCSV
        '
        Me.LabelIstruzioniCSV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelIstruzioniCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIstruzioniCSV.ForeColor = System.Drawing.Color.Blue
        Me.LabelIstruzioniCSV.AutoSize = True
        Me.LabelIstruzioniCSV.Location = New System.Drawing.Point(245, 72)
        Me.LabelIstruzioniCSV.Name = "LabelIstruzioniCSV"
        Me.LabelIstruzioniCSV.Size = New System.Drawing.Size(160, 17)
        Me.LabelIstruzioniCSV.TabIndex = 12
        Me.LabelIstruzioniCSV.Text = "Istruzioni per il file csv"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 145)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "File csv da importare:"
        '
        'NomeFileCsvDaTalreDor
        '
        Me.NomeFileCsvDaTalreDor.Location = New System.Drawing.Point(15, 160)
        Me.NomeFileCsvDaTalreDor.Name = "NomeFileCsvDaTalreDor"
        Me.NomeFileCsvDaTalreDor.Size = New System.Drawing.Size(390, 28)
        Me.NomeFileCsvDaTalreDor.TabIndex = 14
        Me.NomeFileCsvDaTalreDor.Text = "NomeFileCsvDaTalreDor"
        '
        'CkObbligoDatiSede
        '
        Me.CkObbligoDatiSede.AutoSize = True
        Me.CkObbligoDatiSede.Location = New System.Drawing.Point(15, 192)
        Me.CkObbligoDatiSede.Name = "CkObbligoDatiSede"
        Me.CkObbligoDatiSede.Size = New System.Drawing.Size(362, 17)
        Me.CkObbligoDatiSede.TabIndex = 15
        Me.CkObbligoDatiSede.Text = "Obbligo dati sede (indirizzo, comune, provincia, nazione)"
        Me.CkObbligoDatiSede.UseVisualStyleBackColor = True
        '
        'CheckStampo
        '
        Me.CheckStampo.AutoSize = True
        Me.CheckStampo.Checked = True
        Me.CheckStampo.Location = New System.Drawing.Point(15, 212)
        Me.CheckStampo.Name = "CheckStampo"
        Me.CheckStampo.Size = New System.Drawing.Size(284, 17)
        Me.CheckStampo.TabIndex = 16
        Me.CheckStampo.Text = "Stampa riepilogo alla creazione del file xml"
        Me.CheckStampo.UseVisualStyleBackColor = True
        '
        'FrameNuovo
        '
        Me.FrameNuovo.Controls.Add(Me.pNuovoFile)
        Me.FrameNuovo.Controls.Add(Me.pImportaCsv)
        Me.FrameNuovo.Controls.Add(Me.Button1)
        Me.FrameNuovo.Controls.Add(Me.LabelIstruzioniCSV)
        Me.FrameNuovo.Controls.Add(Me.Label11)
        Me.FrameNuovo.Controls.Add(Me.NomeFileCsvDaTalreDor)
        Me.FrameNuovo.Controls.Add(Me.CkObbligoDatiSede)
        Me.FrameNuovo.Controls.Add(Me.CheckStampo)
        Me.FrameNuovo.Location = New System.Drawing.Point(8, 35)
        Me.FrameNuovo.Name = "FrameNuovo"
        Me.FrameNuovo.Size = New System.Drawing.Size(420, 240)
        Me.FrameNuovo.TabIndex = 17
        Me.FrameNuovo.zCaption = "Nuovo invio"
        Me.FrameNuovo.zColoreLabel = System.Drawing.Color.Blue
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Doppio click su una riga per aprire l'invio salvato"
        '
        'GrdFiles
        '
        Me.GrdFiles.AllowUserToAddRows = False
        Me.GrdFiles.AllowUserToDeleteRows = False
        Me.GrdFiles.BackgroundColor = System.Drawing.SystemColors.Window
        Me.GrdFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdFiles.Location = New System.Drawing.Point(10, 42)
        Me.GrdFiles.MultiSelect = False
        Me.GrdFiles.Name = "GrdFiles"
        Me.GrdFiles.ReadOnly = True
        Me.GrdFiles.RowHeadersVisible = False
        Me.GrdFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrdFiles.Size = New System.Drawing.Size(410, 268)
        Me.GrdFiles.TabIndex = 19
        '
        'FrameApri
        '
        Me.FrameApri.Controls.Add(Me.Label10)
        Me.FrameApri.Controls.Add(Me.GrdFiles)
        Me.FrameApri.Location = New System.Drawing.Point(440, 35)
        Me.FrameApri.Name = "FrameApri"
        Me.FrameApri.Size = New System.Drawing.Size(430, 320)
        Me.FrameApri.TabIndex = 20
        Me.FrameApri.zCaption = "Apri invio salvato"
        Me.FrameApri.zColoreLabel = System.Drawing.Color.Blue
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(10, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(400, 28)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "IdFile del file da annullare e partita iva del dichiarante"
        '
        'IdFileAnnullamento
        '
        Me.IdFileAnnullamento.BackColor = System.Drawing.Color.Transparent
        Me.IdFileAnnullamento.Location = New System.Drawing.Point(10, 52)
        Me.IdFileAnnullamento.Name = "IdFileAnnullamento"
        Me.IdFileAnnullamento.Size = New System.Drawing.Size(250, 23)
        Me.IdFileAnnullamento.TabIndex = 22
        Me.IdFileAnnullamento.zCaption = "IdFile"
        Me.IdFileAnnullamento.zLunLabel = 100
        Me.IdFileAnnullamento.zMaxLength = 20
        Me.IdFileAnnullamento.zTipo = GetType(String)
        '
        'PivaAnnullamento
        '
        Me.PivaAnnullamento.BackColor = System.Drawing.Color.Transparent
        Me.PivaAnnullamento.Location = New System.Drawing.Point(10, 78)
        Me.PivaAnnullamento.Name = "PivaAnnullamento"
        Me.PivaAnnullamento.Size = New System.Drawing.Size(200, 23)
        Me.PivaAnnullamento.TabIndex = 23
        Me.PivaAnnullamento.zCaption = "Partita iva"
        Me.PivaAnnullamento.zLunLabel = 100
        Me.PivaAnnullamento.zMaxLength = 16
        Me.PivaAnnullamento.zTipo = GetType(String)
        '
        'pAnnuallamento
        '
        Me.pAnnuallamento.Location = New System.Drawing.Point(10, 106)
        Me.pAnnuallamento.Name = "pAnnuallamento"
        Me.pAnnuallamento.Size = New System.Drawing.Size(200, 30)
        Me.pAnnuallamento.TabIndex = 24
        Me.pAnnuallamento.Text = "Crea file di annullamento"
        Me.pAnnuallamento.UseVisualStyleBackColor = True
        '
        'FrameAnnullamento
        '
        Me.FrameAnnullamento.Controls.Add(Me.Label15)
        Me.FrameAnnullamento.Controls.Add(Me.IdFileAnnullamento)
        Me.FrameAnnullamento.Controls.Add(Me.PivaAnnullamento)
        Me.FrameAnnullamento.Controls.Add(Me.pAnnuallamento)
        Me.FrameAnnullamento.Location = New System.Drawing.Point(8, 285)
        Me.FrameAnnullamento.Name = "FrameAnnullamento"
        Me.FrameAnnullamento.Size = New System.Drawing.Size(420, 145)
        Me.FrameAnnullamento.TabIndex = 25
        Me.FrameAnnullamento.zCaption = "Annullamento di un file già inviato"
        Me.FrameAnnullamento.zColoreLabel = System.Drawing.Color.Blue
        '
        'LabelMultiLine2
        '
        Me.LabelMultiLine2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine2.Location = New System.Drawing.Point(8, 440)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(420, 90)
        Me.LabelMultiLine2.TabIndex = 26
        Me.LabelMultiLine2.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine2.zText = "Scegliere 'Fatture emesse' o 'Fatture ricevute', poi creare un nuovo invio," & vbCrLf & "importarlo da un file csv oppure aprire un invio salvato."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(440, 365)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(200, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Link utili:"
        '
        'pLinkAgEntrate1
        '
        Me.pLinkAgEntrate1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pLinkAgEntrate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pLinkAgEntrate1.ForeColor = System.Drawing.Color.Blue
        Me.pLinkAgEntrate1.AutoSize = True
        Me.pLinkAgEntrate1.Location = New System.Drawing.Point(440, 383)
        Me.pLinkAgEntrate1.Name = "pLinkAgEntrate1"
        Me.pLinkAgEntrate1.Size = New System.Drawing.Size(430, 17)
        Me.pLinkAgEntrate1.TabIndex = 28
        Me.pLinkAgEntrate1.Text = "Specifiche tecniche dati fattura (Agenzia delle Entrate)"
        '
        'pLinkAgEntrate2
        '
        Me.pLinkAgEntrate2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pLinkAgEntrate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pLinkAgEntrate2.ForeColor = System.Drawing.Color.Blue
        Me.pLinkAgEntrate2.AutoSize = True
        Me.pLinkAgEntrate2.Location = New System.Drawing.Point(440, 403)
        Me.pLinkAgEntrate2.Name = "pLinkAgEntrate2"
        Me.pLinkAgEntrate2.Size = New System.Drawing.Size(430, 17)
        Me.pLinkAgEntrate2.TabIndex = 29
        Me.pLinkAgEntrate2.Text = "Portale Fatture e Corrispettivi (invio del file xml)"
        '
        'LabelMultiLine6
        '
        Me.LabelMultiLine6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine6.Location = New System.Drawing.Point(440, 428)
        Me.LabelMultiLine6.Name = "LabelMultiLine6"
        Me.LabelMultiLine6.Size = New System.Drawing.Size(430, 45)
        Me.LabelMultiLine6.TabIndex = 30
        Me.LabelMultiLine6.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine6.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine6.zText = "Il file xml creato va inviato tramite il portale Fatture e Corrispettivi."
        '
        'LabelMultiLine7
        '
        Me.LabelMultiLine7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine7.Location = New System.Drawing.Point(440, 478)
        Me.LabelMultiLine7.Name = "LabelMultiLine7"
        Me.LabelMultiLine7.Size = New System.Drawing.Size(430, 45)
        Me.LabelMultiLine7.TabIndex = 31
        Me.LabelMultiLine7.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine7.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine7.zText = "I file creati si trovano nella cartella Documenti\ComunicazioniAE."
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.OptDTEx)
        Me.TabNuovoApri.Controls.Add(Me.OptDTRx)
        Me.TabNuovoApri.Controls.Add(Me.FrameNuovo)
        Me.TabNuovoApri.Controls.Add(Me.FrameApri)
        Me.TabNuovoApri.Controls.Add(Me.FrameAnnullamento)
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLine2)
        Me.TabNuovoApri.Controls.Add(Me.Label12)
        Me.TabNuovoApri.Controls.Add(Me.pLinkAgEntrate1)
        Me.TabNuovoApri.Controls.Add(Me.pLinkAgEntrate2)
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLine6)
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLine7)
        Me.TabNuovoApri.BackColor = System.Drawing.SystemColors.Control
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.TabIndex = 32
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo / Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'InteProgressivoInvio
        '
        Me.InteProgressivoInvio.BackColor = System.Drawing.Color.Transparent
        Me.InteProgressivoInvio.Location = New System.Drawing.Point(15, 22)
        Me.InteProgressivoInvio.Name = "InteProgressivoInvio"
        Me.InteProgressivoInvio.Size = New System.Drawing.Size(180, 23)
        Me.InteProgressivoInvio.TabIndex = 33
        Me.InteProgressivoInvio.zCaption = "Progressivo invio"
        Me.InteProgressivoInvio.zLunLabel = 100
        Me.InteProgressivoInvio.zMaxDecimali = 0
        Me.InteProgressivoInvio.zMaxLength = 5
        Me.InteProgressivoInvio.zNomeCampoField = "ProgressivoInvio"
        Me.InteProgressivoInvio.zTipo = GetType(Short)
        '
        'InteCodiceFiscaleDichiarante
        '
        Me.InteCodiceFiscaleDichiarante.BackColor = System.Drawing.Color.Transparent
        Me.InteCodiceFiscaleDichiarante.Location = New System.Drawing.Point(5, 5)
        Me.InteCodiceFiscaleDichiarante.Name = "InteCodiceFiscaleDichiarante"
        Me.InteCodiceFiscaleDichiarante.Size = New System.Drawing.Size(260, 23)
        Me.InteCodiceFiscaleDichiarante.TabIndex = 34
        Me.InteCodiceFiscaleDichiarante.XPosizione = 1
        Me.InteCodiceFiscaleDichiarante.XSuGriglia = False
        Me.InteCodiceFiscaleDichiarante.zCaption = "Cod.fiscale dichiarante"
        Me.InteCodiceFiscaleDichiarante.zLunLabel = 130
        Me.InteCodiceFiscaleDichiarante.zMaxLength = 16
        Me.InteCodiceFiscaleDichiarante.zNomeCampoField = "CodiceFiscale"
        Me.InteCodiceFiscaleDichiarante.zTipo = GetType(String)
        '
        'InteCodiceCarica
        '
        Me.InteCodiceCarica.BackColor = System.Drawing.Color.Transparent
        Me.InteCodiceCarica.Location = New System.Drawing.Point(5, 30)
        Me.InteCodiceCarica.Name = "InteCodiceCarica"
        Me.InteCodiceCarica.Size = New System.Drawing.Size(160, 23)
        Me.InteCodiceCarica.TabIndex = 35
        Me.InteCodiceCarica.XPosizione = 2
        Me.InteCodiceCarica.XSuGriglia = False
        Me.InteCodiceCarica.zCaption = "Codice carica"
        Me.InteCodiceCarica.zLunLabel = 130
        Me.InteCodiceCarica.zMaxLength = 2
        Me.InteCodiceCarica.zNomeCampoField = "CodiceCarica"
        Me.InteCodiceCarica.zTipo = GetType(String)
        '
        'ComboCodicecarica
        '
        Me.ComboCodicecarica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCodicecarica.DropDownWidth = 400
        Me.ComboCodicecarica.FormattingEnabled = True
        Me.ComboCodicecarica.Items.AddRange(New Object() {"", "1 - Rappresentante legale, negoziale o di fatto", "2 - Rappresentante di minore, inabilitato o interdetto", "3 - Curatore fallimentare", "4 - Commissario liquidatore", "5 - Custode giudiziario o commissario giudiziale",
            "6 - Rappresentante fiscale di soggetto non residente", "7 - Erede", "8 - Liquidatore (liquidazione volontaria)", "9 - Soggetto per conto del soggetto estinto (operazioni straordinarie)", "10 - Rappresentante fiscale (art.44 c.3 DL 331/1993)", "11 - Tutore di minore o interdetto",
            "12 - Liquidatore di ditta individuale (periodo ante liquidazione)", "13 - Amministratore di condominio", "14 - Soggetto per conto di una pubblica amministrazione", "15 - Commissario liquidatore di una pubblica amministrazione"})
        Me.ComboCodicecarica.Location = New System.Drawing.Point(167, 30)
        Me.ComboCodicecarica.Name = "ComboCodicecarica"
        Me.ComboCodicecarica.Size = New System.Drawing.Size(21, 21)
        Me.ComboCodicecarica.TabIndex = 36
        '
        'InteIdPaese
        '
        Me.InteIdPaese.BackColor = System.Drawing.Color.Transparent
        Me.InteIdPaese.Location = New System.Drawing.Point(5, 65)
        Me.InteIdPaese.Name = "InteIdPaese"
        Me.InteIdPaese.Size = New System.Drawing.Size(160, 23)
        Me.InteIdPaese.TabIndex = 37
        Me.InteIdPaese.XPosizione = 3
        Me.InteIdPaese.XSuGriglia = False
        Me.InteIdPaese.zCaption = "IdPaese"
        Me.InteIdPaese.zLunLabel = 130
        Me.InteIdPaese.zMaxLength = 2
        Me.InteIdPaese.zNomeCampoField = "IdPaese"
        Me.InteIdPaese.zTipo = GetType(String)
        '
        'IntePartitaIva
        '
        Me.IntePartitaIva.BackColor = System.Drawing.Color.Transparent
        Me.IntePartitaIva.Location = New System.Drawing.Point(5, 90)
        Me.IntePartitaIva.Name = "IntePartitaIva"
        Me.IntePartitaIva.Size = New System.Drawing.Size(260, 23)
        Me.IntePartitaIva.TabIndex = 38
        Me.IntePartitaIva.XPosizione = 4
        Me.IntePartitaIva.XSuGriglia = False
        Me.IntePartitaIva.zCaption = "Partita iva"
        Me.IntePartitaIva.zLunLabel = 130
        Me.IntePartitaIva.zMaxLength = 28
        Me.IntePartitaIva.zNomeCampoField = "IdCodice"
        Me.IntePartitaIva.zTipo = GetType(String)
        '
        'InteCodiceFiscale
        '
        Me.InteCodiceFiscale.BackColor = System.Drawing.Color.Transparent
        Me.InteCodiceFiscale.Location = New System.Drawing.Point(5, 115)
        Me.InteCodiceFiscale.Name = "InteCodiceFiscale"
        Me.InteCodiceFiscale.Size = New System.Drawing.Size(260, 23)
        Me.InteCodiceFiscale.TabIndex = 39
        Me.InteCodiceFiscale.XPosizione = 5
        Me.InteCodiceFiscale.XSuGriglia = False
        Me.InteCodiceFiscale.zCaption = "Codice fiscale"
        Me.InteCodiceFiscale.zLunLabel = 130
        Me.InteCodiceFiscale.zMaxLength = 16
        Me.InteCodiceFiscale.zNomeCampoField = "CodiceFiscale"
        Me.InteCodiceFiscale.zTipo = GetType(String)
        '
        'InteDenominazione
        '
        Me.InteDenominazione.BackColor = System.Drawing.Color.Transparent
        Me.InteDenominazione.Location = New System.Drawing.Point(5, 150)
        Me.InteDenominazione.Name = "InteDenominazione"
        Me.InteDenominazione.Size = New System.Drawing.Size(400, 23)
        Me.InteDenominazione.TabIndex = 40
        Me.InteDenominazione.XPosizione = 6
        Me.InteDenominazione.XSuGriglia = False
        Me.InteDenominazione.zCaption = "Denominazione"
        Me.InteDenominazione.zLunLabel = 130
        Me.InteDenominazione.zMaxLength = 80
        Me.InteDenominazione.zNomeCampoField = "Denominazione"
        Me.InteDenominazione.zTipo = GetType(String)
        '
        'InteNome
        '
        Me.InteNome.BackColor = System.Drawing.Color.Transparent
        Me.InteNome.Location = New System.Drawing.Point(5, 175)
        Me.InteNome.Name = "InteNome"
        Me.InteNome.Size = New System.Drawing.Size(400, 23)
        Me.InteNome.TabIndex = 41
        Me.InteNome.XPosizione = 7
        Me.InteNome.XSuGriglia = False
        Me.InteNome.zCaption = "Nome"
        Me.InteNome.zLunLabel = 130
        Me.InteNome.zMaxLength = 60
        Me.InteNome.zNomeCampoField = "Nome"
        Me.InteNome.zTipo = GetType(String)
        '
        'InteCognome
        '
        Me.InteCognome.BackColor = System.Drawing.Color.Transparent
        Me.InteCognome.Location = New System.Drawing.Point(5, 200)
        Me.InteCognome.Name = "InteCognome"
        Me.InteCognome.Size = New System.Drawing.Size(400, 23)
        Me.InteCognome.TabIndex = 42
        Me.InteCognome.XPosizione = 8
        Me.InteCognome.XSuGriglia = False
        Me.InteCognome.zCaption = "Cognome"
        Me.InteCognome.zLunLabel = 130
        Me.InteCognome.zMaxLength = 60
        Me.InteCognome.zNomeCampoField = "Cognome"
        Me.InteCognome.zTipo = GetType(String)
        '
        'InteIndirizzo
        '
        Me.InteIndirizzo.BackColor = System.Drawing.Color.Transparent
        Me.InteIndirizzo.Location = New System.Drawing.Point(420, 5)
        Me.InteIndirizzo.Name = "InteIndirizzo"
        Me.InteIndirizzo.Size = New System.Drawing.Size(400, 23)
        Me.InteIndirizzo.TabIndex = 43
        Me.InteIndirizzo.XPosizione = 9
        Me.InteIndirizzo.XSuGriglia = False
        Me.InteIndirizzo.zCaption = "Indirizzo"
        Me.InteIndirizzo.zLunLabel = 130
        Me.InteIndirizzo.zMaxLength = 60
        Me.InteIndirizzo.zNomeCampoField = "Indirizzo"
        Me.InteIndirizzo.zTipo = GetType(String)
        '
        'InteNumeroCivico
        '
        Me.InteNumeroCivico.BackColor = System.Drawing.Color.Transparent
        Me.InteNumeroCivico.Location = New System.Drawing.Point(420, 30)
        Me.InteNumeroCivico.Name = "InteNumeroCivico"
        Me.InteNumeroCivico.Size = New System.Drawing.Size(200, 23)
        Me.InteNumeroCivico.TabIndex = 44
        Me.InteNumeroCivico.XPosizione = 10
        Me.InteNumeroCivico.XSuGriglia = False
        Me.InteNumeroCivico.zCaption = "Numero civico"
        Me.InteNumeroCivico.zLunLabel = 130
        Me.InteNumeroCivico.zMaxLength = 8
        Me.InteNumeroCivico.zNomeCampoField = "NumeroCivico"
        Me.InteNumeroCivico.zTipo = GetType(String)
        '
        'InteCap
        '
        Me.InteCap.BackColor = System.Drawing.Color.Transparent
        Me.InteCap.Location = New System.Drawing.Point(420, 55)
        Me.InteCap.Name = "InteCap"
        Me.InteCap.Size = New System.Drawing.Size(200, 23)
        Me.InteCap.TabIndex = 45
        Me.InteCap.XPosizione = 11
        Me.InteCap.XSuGriglia = False
        Me.InteCap.zCaption = "CAP"
        Me.InteCap.zLunLabel = 130
        Me.InteCap.zMaxLength = 5
        Me.InteCap.zNomeCampoField = "CAP"
        Me.InteCap.zTipo = GetType(String)
        '
        'InteComune
        '
        Me.InteComune.BackColor = System.Drawing.Color.Transparent
        Me.InteComune.Location = New System.Drawing.Point(420, 80)
        Me.InteComune.Name = "InteComune"
        Me.InteComune.Size = New System.Drawing.Size(400, 23)
        Me.InteComune.TabIndex = 46
        Me.InteComune.XPosizione = 12
        Me.InteComune.XSuGriglia = False
        Me.InteComune.zCaption = "Comune"
        Me.InteComune.zLunLabel = 130
        Me.InteComune.zMaxLength = 60
        Me.InteComune.zNomeCampoField = "Comune"
        Me.InteComune.zTipo = GetType(String)
        '
        'InteProvincia
        '
        Me.InteProvincia.BackColor = System.Drawing.Color.Transparent
        Me.InteProvincia.Location = New System.Drawing.Point(420, 105)
        Me.InteProvincia.Name = "InteProvincia"
        Me.InteProvincia.Size = New System.Drawing.Size(160, 23)
        Me.InteProvincia.TabIndex = 47
        Me.InteProvincia.XPosizione = 13
        Me.InteProvincia.XSuGriglia = False
        Me.InteProvincia.zCaption = "Provincia"
        Me.InteProvincia.zLunLabel = 130
        Me.InteProvincia.zMaxLength = 2
        Me.InteProvincia.zNomeCampoField = "Provincia"
        Me.InteProvincia.zTipo = GetType(String)
        '
        'InteNazione
        '
        Me.InteNazione.BackColor = System.Drawing.Color.Transparent
        Me.InteNazione.Location = New System.Drawing.Point(420, 130)
        Me.InteNazione.Name = "InteNazione"
        Me.InteNazione.Size = New System.Drawing.Size(160, 23)
        Me.InteNazione.TabIndex = 48
        Me.InteNazione.XPosizione = 14
        Me.InteNazione.XSuGriglia = False
        Me.InteNazione.zCaption = "Nazione"
        Me.InteNazione.zLunLabel = 130
        Me.InteNazione.zMaxLength = 2
        Me.InteNazione.zNomeCampoField = "Nazione"
        Me.InteNazione.zTipo = GetType(String)
        '
        'InteVersione
        '
        Me.InteVersione.BackColor = System.Drawing.Color.Transparent
        Me.InteVersione.Enabled = False
        Me.InteVersione.Location = New System.Drawing.Point(420, 200)
        Me.InteVersione.Name = "InteVersione"
        Me.InteVersione.Size = New System.Drawing.Size(200, 23)
        Me.InteVersione.TabIndex = 49
        Me.InteVersione.XPosizione = 15
        Me.InteVersione.XSuGriglia = False
        Me.InteVersione.zCaption = "Versione"
        Me.InteVersione.zLunLabel = 130
        Me.InteVersione.zMaxLength = 10
        Me.InteVersione.zTipo = GetType(String)
        '
        'PanelDatiDitta
        '
        Me.PanelDatiDitta.Controls.Add(Me.InteCodiceFiscaleDichiarante)
        Me.PanelDatiDitta.Controls.Add(Me.InteCodiceCarica)
        Me.PanelDatiDitta.Controls.Add(Me.ComboCodicecarica)
        Me.PanelDatiDitta.Controls.Add(Me.InteIdPaese)
        Me.PanelDatiDitta.Controls.Add(Me.IntePartitaIva)
        Me.PanelDatiDitta.Controls.Add(Me.InteCodiceFiscale)
        Me.PanelDatiDitta.Controls.Add(Me.InteDenominazione)
        Me.PanelDatiDitta.Controls.Add(Me.InteNome)
        Me.PanelDatiDitta.Controls.Add(Me.InteCognome)
        Me.PanelDatiDitta.Controls.Add(Me.InteIndirizzo)
        Me.PanelDatiDitta.Controls.Add(Me.InteNumeroCivico)
        Me.PanelDatiDitta.Controls.Add(Me.InteCap)
        Me.PanelDatiDitta.Controls.Add(Me.InteComune)
        Me.PanelDatiDitta.Controls.Add(Me.InteProvincia)
        Me.PanelDatiDitta.Controls.Add(Me.InteNazione)
        Me.PanelDatiDitta.Controls.Add(Me.InteVersione)
        Me.PanelDatiDitta.AutoScroll = True
        Me.PanelDatiDitta.Location = New System.Drawing.Point(10, 50)
        Me.PanelDatiDitta.Name = "PanelDatiDitta"
        Me.PanelDatiDitta.Size = New System.Drawing.Size(830, 300)
        Me.PanelDatiDitta.TabIndex = 50
        '
        'FrameDatiDitta
        '
        Me.FrameDatiDitta.Controls.Add(Me.InteProgressivoInvio)
        Me.FrameDatiDitta.Controls.Add(Me.PanelDatiDitta)
        Me.FrameDatiDitta.Location = New System.Drawing.Point(8, 25)
        Me.FrameDatiDitta.Name = "FrameDatiDitta"
        Me.FrameDatiDitta.Size = New System.Drawing.Size(850, 360)
        Me.FrameDatiDitta.TabIndex = 51
        Me.FrameDatiDitta.zCaption = "Dati ditta"
        Me.FrameDatiDitta.zColoreLabel = System.Drawing.Color.Blue
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 13)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Dati della ditta che trasmette (dichiarante)"
        '
        'TabDatiDitta
        '
        Me.TabDatiDitta.Controls.Add(Me.Label9)
        Me.TabDatiDitta.Controls.Add(Me.FrameDatiDitta)
        Me.TabDatiDitta.BackColor = System.Drawing.SystemColors.Control
        Me.TabDatiDitta.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiDitta.Name = "TabDatiDitta"
        Me.TabDatiDitta.TabIndex = 53
        Me.TabDatiDitta.zEnabled = True
        Me.TabDatiDitta.zText = "Dati ditta"
        Me.TabDatiDitta.zVisible = True
        '
        'DteDtr
        '
        Me.DteDtr.BackColor = System.Drawing.Color.Transparent
        Me.DteDtr.Enabled = False
        Me.DteDtr.Location = New System.Drawing.Point(5, 5)
        Me.DteDtr.Name = "DteDtr"
        Me.DteDtr.Size = New System.Drawing.Size(150, 23)
        Me.DteDtr.TabIndex = 54
        Me.DteDtr.XPosizione = 1
        Me.DteDtr.XSuGriglia = True
        Me.DteDtr.zCaption = "Tipo"
        Me.DteDtr.zLunLabel = 90
        Me.DteDtr.zMaxLength = 3
        Me.DteDtr.zTipo = GetType(String)
        '
        'IdPaese
        '
        Me.IdPaese.BackColor = System.Drawing.Color.Transparent
        Me.IdPaese.Location = New System.Drawing.Point(5, 30)
        Me.IdPaese.Name = "IdPaese"
        Me.IdPaese.Size = New System.Drawing.Size(150, 23)
        Me.IdPaese.TabIndex = 55
        Me.IdPaese.XPosizione = 2
        Me.IdPaese.XSuGriglia = False
        Me.IdPaese.zCaption = "IdPaese"
        Me.IdPaese.zLunLabel = 90
        Me.IdPaese.zMaxLength = 2
        Me.IdPaese.zTipo = GetType(String)
        '
        'ComboIdPaese
        '
        Me.ComboIdPaese.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIdPaese.DropDownWidth = 300
        Me.ComboIdPaese.FormattingEnabled = True
        Me.ComboIdPaese.Items.AddRange(New Object() {"", "AD - Andorra", "AE - Emirati Arabi Uniti", "AF - Afghanistan", "AG - Antigua e Barbuda", "AI - Anguilla",
            "AL - Albania", "AM - Armenia", "AO - Angola", "AQ - Antartide", "AR - Argentina", "AS - Samoa Americane",
            "AT - Austria", "AU - Australia", "AW - Aruba", "AX - Isole Aland", "AZ - Azerbaigian", "BA - Bosnia ed Erzegovina",
            "BB - Barbados", "BD - Bangladesh", "BE - Belgio", "BF - Burkina Faso", "BG - Bulgaria", "BH - Bahrein",
            "BI - Burundi", "BJ - Benin", "BL - Saint-Barthelemy", "BM - Bermuda", "BN - Brunei", "BO - Bolivia",
            "BQ - Caraibi olandesi", "BR - Brasile", "BS - Bahamas", "BT - Bhutan", "BV - Isola Bouvet", "BW - Botswana",
            "BY - Bielorussia", "BZ - Belize", "CA - Canada", "CC - Isole Cocos", "CD - Repubblica Democratica del Congo", "CF - Repubblica Centrafricana",
            "CG - Congo", "CH - Svizzera", "CI - Costa d'Avorio", "CK - Isole Cook", "CL - Cile", "CM - Camerun",
            "CN - Cina", "CO - Colombia", "CR - Costa Rica", "CU - Cuba", "CV - Capo Verde", "CW - Curacao",
            "CX - Isola di Natale", "CY - Cipro", "CZ - Repubblica Ceca", "DE - Germania", "DJ - Gibuti", "DK - Danimarca",
            "DM - Dominica", "DO - Repubblica Dominicana", "DZ - Algeria", "EC - Ecuador", "EE - Estonia", "EG - Egitto",
            "EH - Sahara Occidentale", "ER - Eritrea", "ES - Spagna", "ET - Etiopia", "FI - Finlandia", "FJ - Figi",
            "FK - Isole Falkland", "FM - Micronesia", "FO - Isole Faer Oer", "FR - Francia", "GA - Gabon", "GB - Regno Unito",
            "GD - Grenada", "GE - Georgia", "GF - Guyana francese", "GG - Guernsey", "GH - Ghana", "GI - Gibilterra",
            "GL - Groenlandia", "GM - Gambia", "GN - Guinea", "GP - Guadalupa", "GQ - Guinea Equatoriale", "GR - Grecia",
            "GS - Georgia del Sud e isole Sandwich", "GT - Guatemala", "GU - Guam", "GW - Guinea-Bissau", "GY - Guyana", "HK - Hong Kong",
            "HM - Isole Heard e McDonald", "HN - Honduras", "HR - Croazia", "HT - Haiti", "HU - Ungheria", "ID - Indonesia",
            "IE - Irlanda", "IL - Israele", "IM - Isola di Man", "IN - India", "IO - Territorio britannico dell'Oceano Indiano", "IQ - Iraq",
            "IR - Iran", "IS - Islanda", "IT - Italia", "JE - Jersey", "JM - Giamaica", "JO - Giordania",
            "JP - Giappone", "KE - Kenya", "KG - Kirghizistan", "KH - Cambogia", "KI - Kiribati", "KM - Comore",
            "KN - Saint Kitts e Nevis", "KP - Corea del Nord", "KR - Corea del Sud", "KW - Kuwait", "KY - Isole Cayman", "KZ - Kazakistan",
            "LA - Laos", "LB - Libano", "LC - Santa Lucia", "LI - Liechtenstein", "LK - Sri Lanka", "LR - Liberia",
            "LS - Lesotho", "LT - Lituania", "LU - Lussemburgo", "LV - Lettonia", "LY - Libia", "MA - Marocco",
            "MC - Monaco", "MD - Moldavia", "ME - Montenegro", "MF - Saint-Martin", "MG - Madagascar", "MH - Isole Marshall",
            "MK - Macedonia del Nord", "ML - Mali", "MM - Myanmar", "MN - Mongolia", "MO - Macao", "MP - Isole Marianne Settentrionali",
            "MQ - Martinica", "MR - Mauritania", "MS - Montserrat", "MT - Malta", "MU - Mauritius", "MV - Maldive",
            "MW - Malawi", "MX - Messico", "MY - Malaysia", "MZ - Mozambico", "NA - Namibia", "NC - Nuova Caledonia",
            "NE - Niger", "NF - Isola Norfolk", "NG - Nigeria", "NI - Nicaragua", "NL - Paesi Bassi", "NO - Norvegia",
            "NP - Nepal", "NR - Nauru", "NU - Niue", "NZ - Nuova Zelanda", "OM - Oman", "PA - Panama",
            "PE - Peru", "PF - Polinesia francese", "PG - Papua Nuova Guinea", "PH - Filippine", "PK - Pakistan", "PL - Polonia",
            "PM - Saint-Pierre e Miquelon", "PN - Isole Pitcairn", "PR - Porto Rico", "PS - Palestina", "PT - Portogallo", "PW - Palau",
            "PY - Paraguay", "QA - Qatar", "RE - Riunione", "RO - Romania", "RS - Serbia", "RU - Russia",
            "RW - Ruanda", "SA - Arabia Saudita", "SB - Isole Salomone", "SC - Seychelles", "SD - Sudan", "SE - Svezia",
            "SG - Singapore", "SH - Sant'Elena", "SI - Slovenia", "SJ - Svalbard e Jan Mayen", "SK - Slovacchia", "SL - Sierra Leone",
            "SM - San Marino", "SN - Senegal", "SO - Somalia", "SR - Suriname", "SS - Sud Sudan", "ST - Sao Tome e Principe",
            "SV - El Salvador", "SX - Sint Maarten", "SY - Siria", "SZ - Eswatini", "TC - Isole Turks e Caicos", "TD - Ciad",
            "TF - Terre australi francesi", "TG - Togo", "TH - Thailandia", "TJ - Tagikistan", "TK - Tokelau", "TL - Timor Est",
            "TM - Turkmenistan", "TN - Tunisia", "TO - Tonga", "TR - Turchia", "TT - Trinidad e Tobago", "TV - Tuvalu",
            "TW - Taiwan", "TZ - Tanzania", "UA - Ucraina", "UG - Uganda", "UM - Isole minori degli Stati Uniti", "US - Stati Uniti",
            "UY - Uruguay", "UZ - Uzbekistan", "VA - Citta del Vaticano", "VC - Saint Vincent e Grenadine", "VE - Venezuela", "VG - Isole Vergini britanniche",
            "VI - Isole Vergini americane", "VN - Vietnam", "VU - Vanuatu", "WF - Wallis e Futuna", "WS - Samoa", "YE - Yemen",
            "YT - Mayotte", "ZA - Sudafrica", "ZM - Zambia", "ZW - Zimbabwe"})
        Me.ComboIdPaese.Location = New System.Drawing.Point(157, 30)
        Me.ComboIdPaese.Name = "ComboIdPaese"
        Me.ComboIdPaese.Size = New System.Drawing.Size(21, 21)
        Me.ComboIdPaese.TabIndex = 56
        '
        'PartitaIva
        '
        Me.PartitaIva.BackColor = System.Drawing.Color.Transparent
        Me.PartitaIva.Location = New System.Drawing.Point(5, 55)
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(280, 23)
        Me.PartitaIva.TabIndex = 57
        Me.PartitaIva.XPosizione = 3
        Me.PartitaIva.XSuGriglia = True
        Me.PartitaIva.zCaption = "Partita iva"
        Me.PartitaIva.zLunLabel = 90
        Me.PartitaIva.zMaxLength = 28
        Me.PartitaIva.zNomeCampoField = "IdCodice"
        Me.PartitaIva.zTipo = GetType(String)
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.BackColor = System.Drawing.Color.Transparent
        Me.CodiceFiscale.Location = New System.Drawing.Point(5, 80)
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(280, 23)
        Me.CodiceFiscale.TabIndex = 58
        Me.CodiceFiscale.XPosizione = 4
        Me.CodiceFiscale.XSuGriglia = True
        Me.CodiceFiscale.zCaption = "Codice fiscale"
        Me.CodiceFiscale.zLunLabel = 90
        Me.CodiceFiscale.zMaxLength = 16
        Me.CodiceFiscale.zTipo = GetType(String)
        '
        'Denominazione
        '
        Me.Denominazione.BackColor = System.Drawing.Color.Transparent
        Me.Denominazione.Location = New System.Drawing.Point(5, 105)
        Me.Denominazione.Name = "Denominazione"
        Me.Denominazione.Size = New System.Drawing.Size(280, 23)
        Me.Denominazione.TabIndex = 59
        Me.Denominazione.XPosizione = 5
        Me.Denominazione.XSuGriglia = True
        Me.Denominazione.zCaption = "Denominazione"
        Me.Denominazione.zLunLabel = 90
        Me.Denominazione.zMaxLength = 80
        Me.Denominazione.zTipo = GetType(String)
        '
        'Nome
        '
        Me.Nome.BackColor = System.Drawing.Color.Transparent
        Me.Nome.Location = New System.Drawing.Point(5, 130)
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(280, 23)
        Me.Nome.TabIndex = 60
        Me.Nome.XPosizione = 6
        Me.Nome.XSuGriglia = True
        Me.Nome.zCaption = "Nome"
        Me.Nome.zLunLabel = 90
        Me.Nome.zMaxLength = 60
        Me.Nome.zTipo = GetType(String)
        '
        'Cognome
        '
        Me.Cognome.BackColor = System.Drawing.Color.Transparent
        Me.Cognome.Location = New System.Drawing.Point(5, 155)
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(280, 23)
        Me.Cognome.TabIndex = 61
        Me.Cognome.XPosizione = 7
        Me.Cognome.XSuGriglia = True
        Me.Cognome.zCaption = "Cognome"
        Me.Cognome.zLunLabel = 90
        Me.Cognome.zMaxLength = 60
        Me.Cognome.zTipo = GetType(String)
        '
        'Indirizzo
        '
        Me.Indirizzo.BackColor = System.Drawing.Color.Transparent
        Me.Indirizzo.Location = New System.Drawing.Point(300, 5)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(260, 23)
        Me.Indirizzo.TabIndex = 62
        Me.Indirizzo.XPosizione = 8
        Me.Indirizzo.XSuGriglia = False
        Me.Indirizzo.zCaption = "Indirizzo"
        Me.Indirizzo.zLunLabel = 90
        Me.Indirizzo.zMaxLength = 60
        Me.Indirizzo.zTipo = GetType(String)
        '
        'NumeroCivico
        '
        Me.NumeroCivico.BackColor = System.Drawing.Color.Transparent
        Me.NumeroCivico.Location = New System.Drawing.Point(300, 30)
        Me.NumeroCivico.Name = "NumeroCivico"
        Me.NumeroCivico.Size = New System.Drawing.Size(160, 23)
        Me.NumeroCivico.TabIndex = 63
        Me.NumeroCivico.XPosizione = 9
        Me.NumeroCivico.XSuGriglia = False
        Me.NumeroCivico.zCaption = "Numero civico"
        Me.NumeroCivico.zLunLabel = 90
        Me.NumeroCivico.zMaxLength = 8
        Me.NumeroCivico.zTipo = GetType(String)
        '
        'CAP
        '
        Me.CAP.BackColor = System.Drawing.Color.Transparent
        Me.CAP.Location = New System.Drawing.Point(300, 55)
        Me.CAP.Name = "CAP"
        Me.CAP.Size = New System.Drawing.Size(160, 23)
        Me.CAP.TabIndex = 64
        Me.CAP.XPosizione = 10
        Me.CAP.XSuGriglia = False
        Me.CAP.zCaption = "CAP"
        Me.CAP.zLunLabel = 90
        Me.CAP.zMaxLength = 5
        Me.CAP.zTipo = GetType(String)
        '
        'Comune
        '
        Me.Comune.BackColor = System.Drawing.Color.Transparent
        Me.Comune.Location = New System.Drawing.Point(300, 80)
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(260, 23)
        Me.Comune.TabIndex = 65
        Me.Comune.XPosizione = 11
        Me.Comune.XSuGriglia = False
        Me.Comune.zCaption = "Comune"
        Me.Comune.zLunLabel = 90
        Me.Comune.zMaxLength = 60
        Me.Comune.zTipo = GetType(String)
        '
        'Provincia
        '
        Me.Provincia.BackColor = System.Drawing.Color.Transparent
        Me.Provincia.Location = New System.Drawing.Point(300, 105)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(150, 23)
        Me.Provincia.TabIndex = 66
        Me.Provincia.XPosizione = 12
        Me.Provincia.XSuGriglia = False
        Me.Provincia.zCaption = "Provincia"
        Me.Provincia.zLunLabel = 90
        Me.Provincia.zMaxLength = 2
        Me.Provincia.zTipo = GetType(String)
        '
        'ComboProvincia
        '
        Me.ComboProvincia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProvincia.DropDownWidth = 200
        Me.ComboProvincia.FormattingEnabled = True
        Me.ComboProvincia.Items.AddRange(New Object() {"", "AG - Agrigento", "AL - Alessandria", "AN - Ancona", "AO - Aosta", "AP - Ascoli Piceno",
            "AQ - L'Aquila", "AR - Arezzo", "AT - Asti", "AV - Avellino", "BA - Bari", "BG - Bergamo",
            "BI - Biella", "BL - Belluno", "BN - Benevento", "BO - Bologna", "BR - Brindisi", "BS - Brescia",
            "BT - Barletta-Andria-Trani", "BZ - Bolzano", "CA - Cagliari", "CB - Campobasso", "CE - Caserta", "CH - Chieti",
            "CI - Carbonia-Iglesias", "CL - Caltanissetta", "CN - Cuneo", "CO - Como", "CR - Cremona", "CS - Cosenza",
            "CT - Catania", "CZ - Catanzaro", "EN - Enna", "FC - Forli-Cesena", "FE - Ferrara", "FG - Foggia",
            "FI - Firenze", "FM - Fermo", "FR - Frosinone", "GE - Genova", "GO - Gorizia", "GR - Grosseto",
            "IM - Imperia", "IS - Isernia", "KR - Crotone", "LC - Lecco", "LE - Lecce", "LI - Livorno",
            "LO - Lodi", "LT - Latina", "LU - Lucca", "MB - Monza e Brianza", "MC - Macerata", "ME - Messina",
            "MI - Milano", "MN - Mantova", "MO - Modena", "MS - Massa-Carrara", "MT - Matera", "NA - Napoli",
            "NO - Novara", "NU - Nuoro", "OG - Ogliastra", "OR - Oristano", "OT - Olbia-Tempio", "PA - Palermo",
            "PC - Piacenza", "PD - Padova", "PE - Pescara", "PG - Perugia", "PI - Pisa", "PN - Pordenone",
            "PO - Prato", "PR - Parma", "PT - Pistoia", "PU - Pesaro e Urbino", "PV - Pavia", "PZ - Potenza",
            "RA - Ravenna", "RC - Reggio Calabria", "RE - Reggio Emilia", "RG - Ragusa", "RI - Rieti", "RM - Roma",
            "RN - Rimini", "RO - Rovigo", "SA - Salerno", "SI - Siena", "SO - Sondrio", "SP - La Spezia",
            "SR - Siracusa", "SS - Sassari", "SU - Sud Sardegna", "SV - Savona", "TA - Taranto", "TE - Teramo",
            "TN - Trento", "TO - Torino", "TP - Trapani", "TR - Terni", "TS - Trieste", "TV - Treviso",
            "UD - Udine", "VA - Varese", "VB - Verbano-Cusio-Ossola", "VC - Vercelli", "VE - Venezia", "VI - Vicenza",
            "VR - Verona", "VS - Medio Campidano", "VT - Viterbo", "VV - Vibo Valentia"})
        Me.ComboProvincia.Location = New System.Drawing.Point(452, 105)
        Me.ComboProvincia.Name = "ComboProvincia"
        Me.ComboProvincia.Size = New System.Drawing.Size(21, 21)
        Me.ComboProvincia.TabIndex = 67
        '
        'Nazione
        '
        Me.Nazione.BackColor = System.Drawing.Color.Transparent
        Me.Nazione.Location = New System.Drawing.Point(300, 130)
        Me.Nazione.Name = "Nazione"
        Me.Nazione.Size = New System.Drawing.Size(150, 23)
        Me.Nazione.TabIndex = 68
        Me.Nazione.XPosizione = 13
        Me.Nazione.XSuGriglia = False
        Me.Nazione.zCaption = "Nazione"
        Me.Nazione.zLunLabel = 90
        Me.Nazione.zMaxLength = 2
        Me.Nazione.zTipo = GetType(String)
        '
        'TipoDocumento
        '
        Me.TipoDocumento.BackColor = System.Drawing.Color.Transparent
        Me.TipoDocumento.Location = New System.Drawing.Point(580, 5)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Size = New System.Drawing.Size(160, 23)
        Me.TipoDocumento.TabIndex = 69
        Me.TipoDocumento.XPosizione = 14
        Me.TipoDocumento.XSuGriglia = True
        Me.TipoDocumento.zCaption = "Tipo documento"
        Me.TipoDocumento.zLunLabel = 90
        Me.TipoDocumento.zMaxLength = 4
        Me.TipoDocumento.zTipo = GetType(String)
        '
        'ComboTipoDocumento
        '
        Me.ComboTipoDocumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipoDocumento.DropDownWidth = 300
        Me.ComboTipoDocumento.FormattingEnabled = True
        Me.ComboTipoDocumento.Items.AddRange(New Object() {"TD01 - Fattura", "TD04 - Nota di credito", "TD05 - Nota di debito", "TD07 - Fattura semplificata", "TD08 - Nota di credito semplificata", "TD10 - Fattura di acquisto intracomunitario beni",
            "TD11 - Fattura di acquisto intracomunitario servizi", "TD12 - Documento riepilogativo (art.6 DPR 695/1996)"})
        Me.ComboTipoDocumento.Location = New System.Drawing.Point(742, 5)
        Me.ComboTipoDocumento.Name = "ComboTipoDocumento"
        Me.ComboTipoDocumento.Size = New System.Drawing.Size(21, 21)
        Me.ComboTipoDocumento.TabIndex = 70
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.Transparent
        Me.Data.Location = New System.Drawing.Point(580, 30)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(190, 23)
        Me.Data.TabIndex = 71
        Me.Data.XPosizione = 15
        Me.Data.XSuGriglia = True
        Me.Data.zCaption = "Data"
        Me.Data.zLunLabel = 90
        Me.Data.zTipo = GetType(Date)
        '
        'DataRegistrazione
        '
        Me.DataRegistrazione.BackColor = System.Drawing.Color.Transparent
        Me.DataRegistrazione.Location = New System.Drawing.Point(580, 55)
        Me.DataRegistrazione.Name = "DataRegistrazione"
        Me.DataRegistrazione.Size = New System.Drawing.Size(190, 23)
        Me.DataRegistrazione.TabIndex = 72
        Me.DataRegistrazione.XPosizione = 16
        Me.DataRegistrazione.XSuGriglia = False
        Me.DataRegistrazione.zCaption = "Data registrazione"
        Me.DataRegistrazione.zLunLabel = 90
        Me.DataRegistrazione.zTipo = GetType(Date)
        '
        'Numero
        '
        Me.Numero.BackColor = System.Drawing.Color.Transparent
        Me.Numero.Location = New System.Drawing.Point(580, 80)
        Me.Numero.Name = "Numero"
        Me.Numero.Size = New System.Drawing.Size(240, 23)
        Me.Numero.TabIndex = 73
        Me.Numero.XPosizione = 17
        Me.Numero.XSuGriglia = True
        Me.Numero.zCaption = "Numero"
        Me.Numero.zLunLabel = 90
        Me.Numero.zMaxLength = 20
        Me.Numero.zTipo = GetType(String)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 185)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Imponibile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 75
        Me.Label2.Text = "Aliquota"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Natura"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(330, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Imposta"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(455, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = "Detraibile %"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(555, 185)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = "Deducibile"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(640, 185)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(90, 13)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "Esigibilità"
        '
        'ImponibileImporto1
        '
        Me.ImponibileImporto1.BackColor = System.Drawing.Color.Transparent
        Me.ImponibileImporto1.Location = New System.Drawing.Point(5, 200)
        Me.ImponibileImporto1.Name = "ImponibileImporto1"
        Me.ImponibileImporto1.Size = New System.Drawing.Size(120, 23)
        Me.ImponibileImporto1.TabIndex = 81
        Me.ImponibileImporto1.XPosizione = 18
        Me.ImponibileImporto1.XSuGriglia = True
        Me.ImponibileImporto1.zCaption = "Imponibile 1"
        Me.ImponibileImporto1.zLunLabel = 0
        Me.ImponibileImporto1.zNomeCampoField = "ImponibileImporto"
        Me.ImponibileImporto1.zTipo = GetType(Decimal)
        '
        'Aliquota1
        '
        Me.Aliquota1.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota1.Location = New System.Drawing.Point(130, 200)
        Me.Aliquota1.Name = "Aliquota1"
        Me.Aliquota1.Size = New System.Drawing.Size(70, 23)
        Me.Aliquota1.TabIndex = 82
        Me.Aliquota1.XPosizione = 19
        Me.Aliquota1.XSuGriglia = False
        Me.Aliquota1.zCaption = "Aliquota 1"
        Me.Aliquota1.zLunLabel = 0
        Me.Aliquota1.zNomeCampoField = "Aliquota"
        Me.Aliquota1.zTipo = GetType(Decimal)
        '
        'ComboAliquota1
        '
        Me.ComboAliquota1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAliquota1.DropDownWidth = 200
        Me.ComboAliquota1.FormattingEnabled = True
        Me.ComboAliquota1.Items.AddRange(New Object() {"22 - aliquota ordinaria", "10 - aliquota ridotta", "5  - aliquota ridotta", "4  - aliquota minima", "0  - senza imposta"})
        Me.ComboAliquota1.Location = New System.Drawing.Point(200, 200)
        Me.ComboAliquota1.Name = "ComboAliquota1"
        Me.ComboAliquota1.Size = New System.Drawing.Size(21, 21)
        Me.ComboAliquota1.TabIndex = 83
        '
        'Natura1
        '
        Me.Natura1.BackColor = System.Drawing.Color.Transparent
        Me.Natura1.Location = New System.Drawing.Point(230, 200)
        Me.Natura1.Name = "Natura1"
        Me.Natura1.Size = New System.Drawing.Size(70, 23)
        Me.Natura1.TabIndex = 84
        Me.Natura1.XPosizione = 20
        Me.Natura1.XSuGriglia = False
        Me.Natura1.zCaption = "Natura 1"
        Me.Natura1.zLunLabel = 0
        Me.Natura1.zMaxLength = 4
        Me.Natura1.zNomeCampoField = "Natura"
        Me.Natura1.zTipo = GetType(String)
        '
        'ComboNatura1
        '
        Me.ComboNatura1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNatura1.DropDownWidth = 300
        Me.ComboNatura1.FormattingEnabled = True
        Me.ComboNatura1.Items.AddRange(New Object() {"", "N1 - escluse ex art.15", "N2 - non soggette", "N3 - non imponibili", "N4 - esenti", "N5 - regime del margine / IVA non esposta in fattura",
            "N6 - inversione contabile (reverse charge)", "N7 - IVA assolta in altro stato UE"})
        Me.ComboNatura1.Location = New System.Drawing.Point(300, 200)
        Me.ComboNatura1.Name = "ComboNatura1"
        Me.ComboNatura1.Size = New System.Drawing.Size(21, 21)
        Me.ComboNatura1.TabIndex = 85
        '
        'Imposta1
        '
        Me.Imposta1.BackColor = System.Drawing.Color.Transparent
        Me.Imposta1.Location = New System.Drawing.Point(330, 200)
        Me.Imposta1.Name = "Imposta1"
        Me.Imposta1.Size = New System.Drawing.Size(120, 23)
        Me.Imposta1.TabIndex = 86
        Me.Imposta1.XPosizione = 21
        Me.Imposta1.XSuGriglia = True
        Me.Imposta1.zCaption = "Imposta 1"
        Me.Imposta1.zLunLabel = 0
        Me.Imposta1.zNomeCampoField = "Imposta"
        Me.Imposta1.zTipo = GetType(Decimal)
        '
        'Detraibile1
        '
        Me.Detraibile1.BackColor = System.Drawing.Color.Transparent
        Me.Detraibile1.Location = New System.Drawing.Point(455, 200)
        Me.Detraibile1.Name = "Detraibile1"
        Me.Detraibile1.Size = New System.Drawing.Size(90, 23)
        Me.Detraibile1.TabIndex = 87
        Me.Detraibile1.XPosizione = 22
        Me.Detraibile1.XSuGriglia = False
        Me.Detraibile1.zCaption = "Detraibile 1"
        Me.Detraibile1.zLunLabel = 0
        Me.Detraibile1.zNomeCampoField = "Detraibile"
        Me.Detraibile1.zTipo = GetType(Decimal)
        '
        'Deducibile1
        '
        Me.Deducibile1.BackColor = System.Drawing.Color.Transparent
        Me.Deducibile1.Location = New System.Drawing.Point(555, 200)
        Me.Deducibile1.Name = "Deducibile1"
        Me.Deducibile1.Size = New System.Drawing.Size(20, 23)
        Me.Deducibile1.TabIndex = 88
        Me.Deducibile1.XPosizione = 23
        Me.Deducibile1.XSuGriglia = False
        Me.Deducibile1.zCaption = ""
        Me.Deducibile1.zLunLabel = 0
        Me.Deducibile1.zNomeCampoField = "Deducibile"
        Me.Deducibile1.zTipo = GetType(Boolean)
        '
        'EsigibilitaIVA1
        '
        Me.EsigibilitaIVA1.BackColor = System.Drawing.Color.Transparent
        Me.EsigibilitaIVA1.Location = New System.Drawing.Point(640, 200)
        Me.EsigibilitaIVA1.Name = "EsigibilitaIVA1"
        Me.EsigibilitaIVA1.Size = New System.Drawing.Size(40, 23)
        Me.EsigibilitaIVA1.TabIndex = 89
        Me.EsigibilitaIVA1.XPosizione = 24
        Me.EsigibilitaIVA1.XSuGriglia = False
        Me.EsigibilitaIVA1.zCaption = "Esigibilità 1"
        Me.EsigibilitaIVA1.zLunLabel = 0
        Me.EsigibilitaIVA1.zMaxLength = 1
        Me.EsigibilitaIVA1.zNomeCampoField = "EsigibilitaIVA"
        Me.EsigibilitaIVA1.zTipo = GetType(String)
        '
        'ComboEsigibilitaIVA1
        '
        Me.ComboEsigibilitaIVA1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEsigibilitaIVA1.DropDownWidth = 200
        Me.ComboEsigibilitaIVA1.FormattingEnabled = True
        Me.ComboEsigibilitaIVA1.Items.AddRange(New Object() {"", "I - esigibilità immediata", "D - esigibilità differita", "S - scissione dei pagamenti"})
        Me.ComboEsigibilitaIVA1.Location = New System.Drawing.Point(680, 200)
        Me.ComboEsigibilitaIVA1.Name = "ComboEsigibilitaIVA1"
        Me.ComboEsigibilitaIVA1.Size = New System.Drawing.Size(21, 21)
        Me.ComboEsigibilitaIVA1.TabIndex = 90
        '
        'ImponibileImporto2
        '
        Me.ImponibileImporto2.BackColor = System.Drawing.Color.Transparent
        Me.ImponibileImporto2.Location = New System.Drawing.Point(5, 228)
        Me.ImponibileImporto2.Name = "ImponibileImporto2"
        Me.ImponibileImporto2.Size = New System.Drawing.Size(120, 23)
        Me.ImponibileImporto2.TabIndex = 91
        Me.ImponibileImporto2.XPosizione = 25
        Me.ImponibileImporto2.XSuGriglia = False
        Me.ImponibileImporto2.zCaption = "Imponibile 2"
        Me.ImponibileImporto2.zLunLabel = 0
        Me.ImponibileImporto2.zNomeCampoField = "ImponibileImporto"
        Me.ImponibileImporto2.zTipo = GetType(Decimal)
        '
        'Aliquota2
        '
        Me.Aliquota2.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota2.Location = New System.Drawing.Point(130, 228)
        Me.Aliquota2.Name = "Aliquota2"
        Me.Aliquota2.Size = New System.Drawing.Size(70, 23)
        Me.Aliquota2.TabIndex = 92
        Me.Aliquota2.XPosizione = 26
        Me.Aliquota2.XSuGriglia = False
        Me.Aliquota2.zCaption = "Aliquota 2"
        Me.Aliquota2.zLunLabel = 0
        Me.Aliquota2.zNomeCampoField = "Aliquota"
        Me.Aliquota2.zTipo = GetType(Decimal)
        '
        'ComboAliquota2
        '
        Me.ComboAliquota2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAliquota2.DropDownWidth = 200
        Me.ComboAliquota2.FormattingEnabled = True
        Me.ComboAliquota2.Items.AddRange(New Object() {"22 - aliquota ordinaria", "10 - aliquota ridotta", "5  - aliquota ridotta", "4  - aliquota minima", "0  - senza imposta"})
        Me.ComboAliquota2.Location = New System.Drawing.Point(200, 228)
        Me.ComboAliquota2.Name = "ComboAliquota2"
        Me.ComboAliquota2.Size = New System.Drawing.Size(21, 21)
        Me.ComboAliquota2.TabIndex = 93
        '
        'Natura2
        '
        Me.Natura2.BackColor = System.Drawing.Color.Transparent
        Me.Natura2.Location = New System.Drawing.Point(230, 228)
        Me.Natura2.Name = "Natura2"
        Me.Natura2.Size = New System.Drawing.Size(70, 23)
        Me.Natura2.TabIndex = 94
        Me.Natura2.XPosizione = 27
        Me.Natura2.XSuGriglia = False
        Me.Natura2.zCaption = "Natura 2"
        Me.Natura2.zLunLabel = 0
        Me.Natura2.zMaxLength = 4
        Me.Natura2.zNomeCampoField = "Natura"
        Me.Natura2.zTipo = GetType(String)
        '
        'ComboNatura2
        '
        Me.ComboNatura2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNatura2.DropDownWidth = 300
        Me.ComboNatura2.FormattingEnabled = True
        Me.ComboNatura2.Items.AddRange(New Object() {"", "N1 - escluse ex art.15", "N2 - non soggette", "N3 - non imponibili", "N4 - esenti", "N5 - regime del margine / IVA non esposta in fattura",
            "N6 - inversione contabile (reverse charge)", "N7 - IVA assolta in altro stato UE"})
        Me.ComboNatura2.Location = New System.Drawing.Point(300, 228)
        Me.ComboNatura2.Name = "ComboNatura2"
        Me.ComboNatura2.Size = New System.Drawing.Size(21, 21)
        Me.ComboNatura2.TabIndex = 95
        '
        'Imposta2
        '
        Me.Imposta2.BackColor = System.Drawing.Color.Transparent
        Me.Imposta2.Location = New System.Drawing.Point(330, 228)
        Me.Imposta2.Name = "Imposta2"
        Me.Imposta2.Size = New System.Drawing.Size(120, 23)
        Me.Imposta2.TabIndex = 96
        Me.Imposta2.XPosizione = 28
        Me.Imposta2.XSuGriglia = False
        Me.Imposta2.zCaption = "Imposta 2"
        Me.Imposta2.zLunLabel = 0
        Me.Imposta2.zNomeCampoField = "Imposta"
        Me.Imposta2.zTipo = GetType(Decimal)
        '
        'Detraibile2
        '
        Me.Detraibile2.BackColor = System.Drawing.Color.Transparent
        Me.Detraibile2.Location = New System.Drawing.Point(455, 228)
        Me.Detraibile2.Name = "Detraibile2"
        Me.Detraibile2.Size = New System.Drawing.Size(90, 23)
        Me.Detraibile2.TabIndex = 97
        Me.Detraibile2.XPosizione = 29
        Me.Detraibile2.XSuGriglia = False
        Me.Detraibile2.zCaption = "Detraibile 2"
        Me.Detraibile2.zLunLabel = 0
        Me.Detraibile2.zNomeCampoField = "Detraibile"
        Me.Detraibile2.zTipo = GetType(Decimal)
        '
        'Deducibile2
        '
        Me.Deducibile2.BackColor = System.Drawing.Color.Transparent
        Me.Deducibile2.Location = New System.Drawing.Point(555, 228)
        Me.Deducibile2.Name = "Deducibile2"
        Me.Deducibile2.Size = New System.Drawing.Size(20, 23)
        Me.Deducibile2.TabIndex = 98
        Me.Deducibile2.XPosizione = 30
        Me.Deducibile2.XSuGriglia = False
        Me.Deducibile2.zCaption = ""
        Me.Deducibile2.zLunLabel = 0
        Me.Deducibile2.zNomeCampoField = "Deducibile"
        Me.Deducibile2.zTipo = GetType(Boolean)
        '
        'EsigibilitaIVA2
        '
        Me.EsigibilitaIVA2.BackColor = System.Drawing.Color.Transparent
        Me.EsigibilitaIVA2.Location = New System.Drawing.Point(640, 228)
        Me.EsigibilitaIVA2.Name = "EsigibilitaIVA2"
        Me.EsigibilitaIVA2.Size = New System.Drawing.Size(40, 23)
        Me.EsigibilitaIVA2.TabIndex = 99
        Me.EsigibilitaIVA2.XPosizione = 31
        Me.EsigibilitaIVA2.XSuGriglia = False
        Me.EsigibilitaIVA2.zCaption = "Esigibilità 2"
        Me.EsigibilitaIVA2.zLunLabel = 0
        Me.EsigibilitaIVA2.zMaxLength = 1
        Me.EsigibilitaIVA2.zNomeCampoField = "EsigibilitaIVA"
        Me.EsigibilitaIVA2.zTipo = GetType(String)
        '
        'ComboEsigibilitaIVA2
        '
        Me.ComboEsigibilitaIVA2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEsigibilitaIVA2.DropDownWidth = 200
        Me.ComboEsigibilitaIVA2.FormattingEnabled = True
        Me.ComboEsigibilitaIVA2.Items.AddRange(New Object() {"", "I - esigibilità immediata", "D - esigibilità differita", "S - scissione dei pagamenti"})
        Me.ComboEsigibilitaIVA2.Location = New System.Drawing.Point(680, 228)
        Me.ComboEsigibilitaIVA2.Name = "ComboEsigibilitaIVA2"
        Me.ComboEsigibilitaIVA2.Size = New System.Drawing.Size(21, 21)
        Me.ComboEsigibilitaIVA2.TabIndex = 100
        '
        'ImponibileImporto3
        '
        Me.ImponibileImporto3.BackColor = System.Drawing.Color.Transparent
        Me.ImponibileImporto3.Location = New System.Drawing.Point(5, 256)
        Me.ImponibileImporto3.Name = "ImponibileImporto3"
        Me.ImponibileImporto3.Size = New System.Drawing.Size(120, 23)
        Me.ImponibileImporto3.TabIndex = 101
        Me.ImponibileImporto3.XPosizione = 32
        Me.ImponibileImporto3.XSuGriglia = False
        Me.ImponibileImporto3.zCaption = "Imponibile 3"
        Me.ImponibileImporto3.zLunLabel = 0
        Me.ImponibileImporto3.zNomeCampoField = "ImponibileImporto"
        Me.ImponibileImporto3.zTipo = GetType(Decimal)
        '
        'Aliquota3
        '
        Me.Aliquota3.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota3.Location = New System.Drawing.Point(130, 256)
        Me.Aliquota3.Name = "Aliquota3"
        Me.Aliquota3.Size = New System.Drawing.Size(70, 23)
        Me.Aliquota3.TabIndex = 102
        Me.Aliquota3.XPosizione = 33
        Me.Aliquota3.XSuGriglia = False
        Me.Aliquota3.zCaption = "Aliquota 3"
        Me.Aliquota3.zLunLabel = 0
        Me.Aliquota3.zNomeCampoField = "Aliquota"
        Me.Aliquota3.zTipo = GetType(Decimal)
        '
        'ComboAliquota3
        '
        Me.ComboAliquota3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAliquota3.DropDownWidth = 200
        Me.ComboAliquota3.FormattingEnabled = True
        Me.ComboAliquota3.Items.AddRange(New Object() {"22 - aliquota ordinaria", "10 - aliquota ridotta", "5  - aliquota ridotta", "4  - aliquota minima", "0  - senza imposta"})
        Me.ComboAliquota3.Location = New System.Drawing.Point(200, 256)
        Me.ComboAliquota3.Name = "ComboAliquota3"
        Me.ComboAliquota3.Size = New System.Drawing.Size(21, 21)
        Me.ComboAliquota3.TabIndex = 103
        '
        'Natura3
        '
        Me.Natura3.BackColor = System.Drawing.Color.Transparent
        Me.Natura3.Location = New System.Drawing.Point(230, 256)
        Me.Natura3.Name = "Natura3"
        Me.Natura3.Size = New System.Drawing.Size(70, 23)
        Me.Natura3.TabIndex = 104
        Me.Natura3.XPosizione = 34
        Me.Natura3.XSuGriglia = False
        Me.Natura3.zCaption = "Natura 3"
        Me.Natura3.zLunLabel = 0
        Me.Natura3.zMaxLength = 4
        Me.Natura3.zNomeCampoField = "Natura"
        Me.Natura3.zTipo = GetType(String)
        '
        'ComboNatura3
        '
        Me.ComboNatura3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNatura3.DropDownWidth = 300
        Me.ComboNatura3.FormattingEnabled = True
        Me.ComboNatura3.Items.AddRange(New Object() {"", "N1 - escluse ex art.15", "N2 - non soggette", "N3 - non imponibili", "N4 - esenti", "N5 - regime del margine / IVA non esposta in fattura",
            "N6 - inversione contabile (reverse charge)", "N7 - IVA assolta in altro stato UE"})
        Me.ComboNatura3.Location = New System.Drawing.Point(300, 256)
        Me.ComboNatura3.Name = "ComboNatura3"
        Me.ComboNatura3.Size = New System.Drawing.Size(21, 21)
        Me.ComboNatura3.TabIndex = 105
        '
        'Imposta3
        '
        Me.Imposta3.BackColor = System.Drawing.Color.Transparent
        Me.Imposta3.Location = New System.Drawing.Point(330, 256)
        Me.Imposta3.Name = "Imposta3"
        Me.Imposta3.Size = New System.Drawing.Size(120, 23)
        Me.Imposta3.TabIndex = 106
        Me.Imposta3.XPosizione = 35
        Me.Imposta3.XSuGriglia = False
        Me.Imposta3.zCaption = "Imposta 3"
        Me.Imposta3.zLunLabel = 0
        Me.Imposta3.zNomeCampoField = "Imposta"
        Me.Imposta3.zTipo = GetType(Decimal)
        '
        'Detraibile3
        '
        Me.Detraibile3.BackColor = System.Drawing.Color.Transparent
        Me.Detraibile3.Location = New System.Drawing.Point(455, 256)
        Me.Detraibile3.Name = "Detraibile3"
        Me.Detraibile3.Size = New System.Drawing.Size(90, 23)
        Me.Detraibile3.TabIndex = 107
        Me.Detraibile3.XPosizione = 36
        Me.Detraibile3.XSuGriglia = False
        Me.Detraibile3.zCaption = "Detraibile 3"
        Me.Detraibile3.zLunLabel = 0
        Me.Detraibile3.zNomeCampoField = "Detraibile"
        Me.Detraibile3.zTipo = GetType(Decimal)
        '
        'Deducibile3
        '
        Me.Deducibile3.BackColor = System.Drawing.Color.Transparent
        Me.Deducibile3.Location = New System.Drawing.Point(555, 256)
        Me.Deducibile3.Name = "Deducibile3"
        Me.Deducibile3.Size = New System.Drawing.Size(20, 23)
        Me.Deducibile3.TabIndex = 108
        Me.Deducibile3.XPosizione = 37
        Me.Deducibile3.XSuGriglia = False
        Me.Deducibile3.zCaption = ""
        Me.Deducibile3.zLunLabel = 0
        Me.Deducibile3.zNomeCampoField = "Deducibile"
        Me.Deducibile3.zTipo = GetType(Boolean)
        '
        'EsigibilitaIVA3
        '
        Me.EsigibilitaIVA3.BackColor = System.Drawing.Color.Transparent
        Me.EsigibilitaIVA3.Location = New System.Drawing.Point(640, 256)
        Me.EsigibilitaIVA3.Name = "EsigibilitaIVA3"
        Me.EsigibilitaIVA3.Size = New System.Drawing.Size(40, 23)
        Me.EsigibilitaIVA3.TabIndex = 109
        Me.EsigibilitaIVA3.XPosizione = 38
        Me.EsigibilitaIVA3.XSuGriglia = False
        Me.EsigibilitaIVA3.zCaption = "Esigibilità 3"
        Me.EsigibilitaIVA3.zLunLabel = 0
        Me.EsigibilitaIVA3.zMaxLength = 1
        Me.EsigibilitaIVA3.zNomeCampoField = "EsigibilitaIVA"
        Me.EsigibilitaIVA3.zTipo = GetType(String)
        '
        'ComboEsigibilitaIVA3
        '
        Me.ComboEsigibilitaIVA3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEsigibilitaIVA3.DropDownWidth = 200
        Me.ComboEsigibilitaIVA3.FormattingEnabled = True
        Me.ComboEsigibilitaIVA3.Items.AddRange(New Object() {"", "I - esigibilità immediata", "D - esigibilità differita", "S - scissione dei pagamenti"})
        Me.ComboEsigibilitaIVA3.Location = New System.Drawing.Point(680, 256)
        Me.ComboEsigibilitaIVA3.Name = "ComboEsigibilitaIVA3"
        Me.ComboEsigibilitaIVA3.Size = New System.Drawing.Size(21, 21)
        Me.ComboEsigibilitaIVA3.TabIndex = 110
        '
        'ImponibileImporto4
        '
        Me.ImponibileImporto4.BackColor = System.Drawing.Color.Transparent
        Me.ImponibileImporto4.Location = New System.Drawing.Point(5, 284)
        Me.ImponibileImporto4.Name = "ImponibileImporto4"
        Me.ImponibileImporto4.Size = New System.Drawing.Size(120, 23)
        Me.ImponibileImporto4.TabIndex = 111
        Me.ImponibileImporto4.XPosizione = 39
        Me.ImponibileImporto4.XSuGriglia = False
        Me.ImponibileImporto4.zCaption = "Imponibile 4"
        Me.ImponibileImporto4.zLunLabel = 0
        Me.ImponibileImporto4.zNomeCampoField = "ImponibileImporto"
        Me.ImponibileImporto4.zTipo = GetType(Decimal)
        '
        'Aliquota4
        '
        Me.Aliquota4.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota4.Location = New System.Drawing.Point(130, 284)
        Me.Aliquota4.Name = "Aliquota4"
        Me.Aliquota4.Size = New System.Drawing.Size(70, 23)
        Me.Aliquota4.TabIndex = 112
        Me.Aliquota4.XPosizione = 40
        Me.Aliquota4.XSuGriglia = False
        Me.Aliquota4.zCaption = "Aliquota 4"
        Me.Aliquota4.zLunLabel = 0
        Me.Aliquota4.zNomeCampoField = "Aliquota"
        Me.Aliquota4.zTipo = GetType(Decimal)
        '
        'ComboAliquota4
        '
        Me.ComboAliquota4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAliquota4.DropDownWidth = 200
        Me.ComboAliquota4.FormattingEnabled = True
        Me.ComboAliquota4.Items.AddRange(New Object() {"22 - aliquota ordinaria", "10 - aliquota ridotta", "5  - aliquota ridotta", "4  - aliquota minima", "0  - senza imposta"})
        Me.ComboAliquota4.Location = New System.Drawing.Point(200, 284)
        Me.ComboAliquota4.Name = "ComboAliquota4"
        Me.ComboAliquota4.Size = New System.Drawing.Size(21, 21)
        Me.ComboAliquota4.TabIndex = 113
        '
        'Natura4
        '
        Me.Natura4.BackColor = System.Drawing.Color.Transparent
        Me.Natura4.Location = New System.Drawing.Point(230, 284)
        Me.Natura4.Name = "Natura4"
        Me.Natura4.Size = New System.Drawing.Size(70, 23)
        Me.Natura4.TabIndex = 114
        Me.Natura4.XPosizione = 41
        Me.Natura4.XSuGriglia = False
        Me.Natura4.zCaption = "Natura 4"
        Me.Natura4.zLunLabel = 0
        Me.Natura4.zMaxLength = 4
        Me.Natura4.zNomeCampoField = "Natura"
        Me.Natura4.zTipo = GetType(String)
        '
        'ComboNatura4
        '
        Me.ComboNatura4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNatura4.DropDownWidth = 300
        Me.ComboNatura4.FormattingEnabled = True
        Me.ComboNatura4.Items.AddRange(New Object() {"", "N1 - escluse ex art.15", "N2 - non soggette", "N3 - non imponibili", "N4 - esenti", "N5 - regime del margine / IVA non esposta in fattura",
            "N6 - inversione contabile (reverse charge)", "N7 - IVA assolta in altro stato UE"})
        Me.ComboNatura4.Location = New System.Drawing.Point(300, 284)
        Me.ComboNatura4.Name = "ComboNatura4"
        Me.ComboNatura4.Size = New System.Drawing.Size(21, 21)
        Me.ComboNatura4.TabIndex = 115
        '
        'Imposta4
        '
        Me.Imposta4.BackColor = System.Drawing.Color.Transparent
        Me.Imposta4.Location = New System.Drawing.Point(330, 284)
        Me.Imposta4.Name = "Imposta4"
        Me.Imposta4.Size = New System.Drawing.Size(120, 23)
        Me.Imposta4.TabIndex = 116
        Me.Imposta4.XPosizione = 42
        Me.Imposta4.XSuGriglia = False
        Me.Imposta4.zCaption = "Imposta 4"
        Me.Imposta4.zLunLabel = 0
        Me.Imposta4.zNomeCampoField = "Imposta"
        Me.Imposta4.zTipo = GetType(Decimal)
        '
        'Detraibile4
        '
        Me.Detraibile4.BackColor = System.Drawing.Color.Transparent
        Me.Detraibile4.Location = New System.Drawing.Point(455, 284)
        Me.Detraibile4.Name = "Detraibile4"
        Me.Detraibile4.Size = New System.Drawing.Size(90, 23)
        Me.Detraibile4.TabIndex = 117
        Me.Detraibile4.XPosizione = 43
        Me.Detraibile4.XSuGriglia = False
        Me.Detraibile4.zCaption = "Detraibile 4"
        Me.Detraibile4.zLunLabel = 0
        Me.Detraibile4.zNomeCampoField = "Detraibile"
        Me.Detraibile4.zTipo = GetType(Decimal)
        '
        'Deducibile4
        '
        Me.Deducibile4.BackColor = System.Drawing.Color.Transparent
        Me.Deducibile4.Location = New System.Drawing.Point(555, 284)
        Me.Deducibile4.Name = "Deducibile4"
        Me.Deducibile4.Size = New System.Drawing.Size(20, 23)
        Me.Deducibile4.TabIndex = 118
        Me.Deducibile4.XPosizione = 44
        Me.Deducibile4.XSuGriglia = False
        Me.Deducibile4.zCaption = ""
        Me.Deducibile4.zLunLabel = 0
        Me.Deducibile4.zNomeCampoField = "Deducibile"
        Me.Deducibile4.zTipo = GetType(Boolean)
        '
        'EsigibilitaIVA4
        '
        Me.EsigibilitaIVA4.BackColor = System.Drawing.Color.Transparent
        Me.EsigibilitaIVA4.Location = New System.Drawing.Point(640, 284)
        Me.EsigibilitaIVA4.Name = "EsigibilitaIVA4"
        Me.EsigibilitaIVA4.Size = New System.Drawing.Size(40, 23)
        Me.EsigibilitaIVA4.TabIndex = 119
        Me.EsigibilitaIVA4.XPosizione = 45
        Me.EsigibilitaIVA4.XSuGriglia = False
        Me.EsigibilitaIVA4.zCaption = "Esigibilità 4"
        Me.EsigibilitaIVA4.zLunLabel = 0
        Me.EsigibilitaIVA4.zMaxLength = 1
        Me.EsigibilitaIVA4.zNomeCampoField = "EsigibilitaIVA"
        Me.EsigibilitaIVA4.zTipo = GetType(String)
        '
        'ComboEsigibilitaIVA4
        '
        Me.ComboEsigibilitaIVA4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEsigibilitaIVA4.DropDownWidth = 200
        Me.ComboEsigibilitaIVA4.FormattingEnabled = True
        Me.ComboEsigibilitaIVA4.Items.AddRange(New Object() {"", "I - esigibilità immediata", "D - esigibilità differita", "S - scissione dei pagamenti"})
        Me.ComboEsigibilitaIVA4.Location = New System.Drawing.Point(680, 284)
        Me.ComboEsigibilitaIVA4.Name = "ComboEsigibilitaIVA4"
        Me.ComboEsigibilitaIVA4.Size = New System.Drawing.Size(21, 21)
        Me.ComboEsigibilitaIVA4.TabIndex = 120
        '
        'PanelRiga
        '
        Me.PanelRiga.Controls.Add(Me.DteDtr)
        Me.PanelRiga.Controls.Add(Me.IdPaese)
        Me.PanelRiga.Controls.Add(Me.ComboIdPaese)
        Me.PanelRiga.Controls.Add(Me.PartitaIva)
        Me.PanelRiga.Controls.Add(Me.CodiceFiscale)
        Me.PanelRiga.Controls.Add(Me.Denominazione)
        Me.PanelRiga.Controls.Add(Me.Nome)
        Me.PanelRiga.Controls.Add(Me.Cognome)
        Me.PanelRiga.Controls.Add(Me.Indirizzo)
        Me.PanelRiga.Controls.Add(Me.NumeroCivico)
        Me.PanelRiga.Controls.Add(Me.CAP)
        Me.PanelRiga.Controls.Add(Me.Comune)
        Me.PanelRiga.Controls.Add(Me.Provincia)
        Me.PanelRiga.Controls.Add(Me.ComboProvincia)
        Me.PanelRiga.Controls.Add(Me.Nazione)
        Me.PanelRiga.Controls.Add(Me.TipoDocumento)
        Me.PanelRiga.Controls.Add(Me.ComboTipoDocumento)
        Me.PanelRiga.Controls.Add(Me.Data)
        Me.PanelRiga.Controls.Add(Me.DataRegistrazione)
        Me.PanelRiga.Controls.Add(Me.Numero)
        Me.PanelRiga.Controls.Add(Me.Label1)
        Me.PanelRiga.Controls.Add(Me.Label2)
        Me.PanelRiga.Controls.Add(Me.Label3)
        Me.PanelRiga.Controls.Add(Me.Label4)
        Me.PanelRiga.Controls.Add(Me.Label5)
        Me.PanelRiga.Controls.Add(Me.Label6)
        Me.PanelRiga.Controls.Add(Me.Label14)
        Me.PanelRiga.Controls.Add(Me.ImponibileImporto1)
        Me.PanelRiga.Controls.Add(Me.Aliquota1)
        Me.PanelRiga.Controls.Add(Me.ComboAliquota1)
        Me.PanelRiga.Controls.Add(Me.Natura1)
        Me.PanelRiga.Controls.Add(Me.ComboNatura1)
        Me.PanelRiga.Controls.Add(Me.Imposta1)
        Me.PanelRiga.Controls.Add(Me.Detraibile1)
        Me.PanelRiga.Controls.Add(Me.Deducibile1)
        Me.PanelRiga.Controls.Add(Me.EsigibilitaIVA1)
        Me.PanelRiga.Controls.Add(Me.ComboEsigibilitaIVA1)
        Me.PanelRiga.Controls.Add(Me.ImponibileImporto2)
        Me.PanelRiga.Controls.Add(Me.Aliquota2)
        Me.PanelRiga.Controls.Add(Me.ComboAliquota2)
        Me.PanelRiga.Controls.Add(Me.Natura2)
        Me.PanelRiga.Controls.Add(Me.ComboNatura2)
        Me.PanelRiga.Controls.Add(Me.Imposta2)
        Me.PanelRiga.Controls.Add(Me.Detraibile2)
        Me.PanelRiga.Controls.Add(Me.Deducibile2)
        Me.PanelRiga.Controls.Add(Me.EsigibilitaIVA2)
        Me.PanelRiga.Controls.Add(Me.ComboEsigibilitaIVA2)
        Me.PanelRiga.Controls.Add(Me.ImponibileImporto3)
        Me.PanelRiga.Controls.Add(Me.Aliquota3)
        Me.PanelRiga.Controls.Add(Me.ComboAliquota3)
        Me.PanelRiga.Controls.Add(Me.Natura3)
        Me.PanelRiga.Controls.Add(Me.ComboNatura3)
        Me.PanelRiga.Controls.Add(Me.Imposta3)
        Me.PanelRiga.Controls.Add(Me.Detraibile3)
        Me.PanelRiga.Controls.Add(Me.Deducibile3)
        Me.PanelRiga.Controls.Add(Me.EsigibilitaIVA3)
        Me.PanelRiga.Controls.Add(Me.ComboEsigibilitaIVA3)
        Me.PanelRiga.Controls.Add(Me.ImponibileImporto4)
        Me.PanelRiga.Controls.Add(Me.Aliquota4)
        Me.PanelRiga.Controls.Add(Me.ComboAliquota4)
        Me.PanelRiga.Controls.Add(Me.Natura4)
        Me.PanelRiga.Controls.Add(Me.ComboNatura4)
        Me.PanelRiga.Controls.Add(Me.Imposta4)
        Me.PanelRiga.Controls.Add(Me.Detraibile4)
        Me.PanelRiga.Controls.Add(Me.Deducibile4)
        Me.PanelRiga.Controls.Add(Me.EsigibilitaIVA4)
        Me.PanelRiga.Controls.Add(Me.ComboEsigibilitaIVA4)
        Me.PanelRiga.AutoScroll = True
        Me.PanelRiga.Location = New System.Drawing.Point(5, 18)
        Me.PanelRiga.Name = "PanelRiga"
        Me.PanelRiga.Size = New System.Drawing.Size(840, 325)
        Me.PanelRiga.TabIndex = 121
        '
        'PConfermaRiga
        '
        Me.PConfermaRiga.Location = New System.Drawing.Point(5, 348)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(130, 30)
        Me.PConfermaRiga.TabIndex = 122
        Me.PConfermaRiga.Text = "Conferma fattura"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Location = New System.Drawing.Point(145, 348)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(130, 30)
        Me.pEliminaRiga.TabIndex = 123
        Me.pEliminaRiga.Text = "Elimina fattura"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        '
        'pChiudiRiga
        '
        Me.pChiudiRiga.Location = New System.Drawing.Point(285, 348)
        Me.pChiudiRiga.Name = "pChiudiRiga"
        Me.pChiudiRiga.Size = New System.Drawing.Size(150, 30)
        Me.pChiudiRiga.TabIndex = 124
        Me.pChiudiRiga.Text = "Chiudi senza salvare"
        Me.pChiudiRiga.UseVisualStyleBackColor = True
        '
        'FrameRiga
        '
        Me.FrameRiga.Controls.Add(Me.PanelRiga)
        Me.FrameRiga.Controls.Add(Me.PConfermaRiga)
        Me.FrameRiga.Controls.Add(Me.pEliminaRiga)
        Me.FrameRiga.Controls.Add(Me.pChiudiRiga)
        Me.FrameRiga.Location = New System.Drawing.Point(8, 38)
        Me.FrameRiga.Name = "FrameRiga"
        Me.FrameRiga.Size = New System.Drawing.Size(850, 385)
        Me.FrameRiga.TabIndex = 125
        Me.FrameRiga.Visible = False
        Me.FrameRiga.zCaption = ""
        Me.FrameRiga.zColoreLabel = System.Drawing.Color.Blue
        '
        'pNuovaRiga
        '
        Me.pNuovaRiga.Location = New System.Drawing.Point(8, 4)
        Me.pNuovaRiga.Name = "pNuovaRiga"
        Me.pNuovaRiga.Size = New System.Drawing.Size(140, 28)
        Me.pNuovaRiga.TabIndex = 126
        Me.pNuovaRiga.Text = "Nuova fattura"
        Me.pNuovaRiga.UseVisualStyleBackColor = True
        '
        'pOrdinaPerPiva
        '
        Me.pOrdinaPerPiva.Location = New System.Drawing.Point(158, 4)
        Me.pOrdinaPerPiva.Name = "pOrdinaPerPiva"
        Me.pOrdinaPerPiva.Size = New System.Drawing.Size(160, 28)
        Me.pOrdinaPerPiva.TabIndex = 127
        Me.pOrdinaPerPiva.Text = "Ordina per partita iva"
        Me.pOrdinaPerPiva.UseVisualStyleBackColor = True
        '
        'CkDuplicoFattura
        '
        Me.CkDuplicoFattura.AutoSize = True
        Me.CkDuplicoFattura.Location = New System.Drawing.Point(335, 9)
        Me.CkDuplicoFattura.Name = "CkDuplicoFattura"
        Me.CkDuplicoFattura.Size = New System.Drawing.Size(110, 17)
        Me.CkDuplicoFattura.TabIndex = 128
        Me.CkDuplicoFattura.Text = "Duplica fattura"
        Me.CkDuplicoFattura.UseVisualStyleBackColor = True
        Me.CkDuplicoFattura.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(480, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(380, 13)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "Doppio click su una fattura per modificarla"
        '
        'GrRighe
        '
        Me.GrRighe.AllowUserToAddRows = False
        Me.GrRighe.AllowUserToDeleteRows = False
        Me.GrRighe.BackgroundColor = System.Drawing.SystemColors.Window
        Me.GrRighe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrRighe.Location = New System.Drawing.Point(8, 38)
        Me.GrRighe.MultiSelect = False
        Me.GrRighe.Name = "GrRighe"
        Me.GrRighe.ReadOnly = True
        Me.GrRighe.RowHeadersVisible = False
        Me.GrRighe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrRighe.Size = New System.Drawing.Size(850, 385)
        Me.GrRighe.TabIndex = 130
        '
        'TabDatiFatture
        '
        Me.TabDatiFatture.Controls.Add(Me.FrameRiga)
        Me.TabDatiFatture.Controls.Add(Me.pNuovaRiga)
        Me.TabDatiFatture.Controls.Add(Me.pOrdinaPerPiva)
        Me.TabDatiFatture.Controls.Add(Me.CkDuplicoFattura)
        Me.TabDatiFatture.Controls.Add(Me.Label8)
        Me.TabDatiFatture.Controls.Add(Me.GrRighe)
        Me.TabDatiFatture.BackColor = System.Drawing.SystemColors.Control
        Me.TabDatiFatture.Location = New System.Drawing.Point(2, 22)
        Me.TabDatiFatture.Name = "TabDatiFatture"
        Me.TabDatiFatture.TabIndex = 131
        Me.TabDatiFatture.zEnabled = True
        Me.TabDatiFatture.zText = "Dati fatture"
        Me.TabDatiFatture.zVisible = True
        '
        'pIndietro
        '
        Me.pIndietro.Location = New System.Drawing.Point(8, 5)
        Me.pIndietro.Name = "pIndietro"
        Me.pIndietro.Size = New System.Drawing.Size(90, 30)
        Me.pIndietro.TabIndex = 132
        Me.pIndietro.Text = "<< Indietro"
        Me.pIndietro.UseVisualStyleBackColor = True
        '
        'pDatiDitta
        '
        Me.pDatiDitta.Location = New System.Drawing.Point(108, 5)
        Me.pDatiDitta.Name = "pDatiDitta"
        Me.pDatiDitta.Size = New System.Drawing.Size(150, 30)
        Me.pDatiDitta.TabIndex = 133
        Me.pDatiDitta.Text = "Dati ditta"
        Me.pDatiDitta.UseVisualStyleBackColor = True
        '
        'pDatiFatture
        '
        Me.pDatiFatture.Location = New System.Drawing.Point(268, 5)
        Me.pDatiFatture.Name = "pDatiFatture"
        Me.pDatiFatture.Size = New System.Drawing.Size(180, 30)
        Me.pDatiFatture.TabIndex = 134
        Me.pDatiFatture.Text = "Dati fatture"
        Me.pDatiFatture.UseVisualStyleBackColor = True
        '
        'NomeFileDs
        '
        Me.NomeFileDs.BackColor = System.Drawing.Color.Transparent
        Me.NomeFileDs.Location = New System.Drawing.Point(460, 9)
        Me.NomeFileDs.Name = "NomeFileDs"
        Me.NomeFileDs.Size = New System.Drawing.Size(220, 23)
        Me.NomeFileDs.TabIndex = 135
        Me.NomeFileDs.zCaption = "Nome salvataggio"
        Me.NomeFileDs.zLunLabel = 100
        Me.NomeFileDs.zMaxLength = 20
        Me.NomeFileDs.zTipo = GetType(String)
        '
        'pConferma
        '
        Me.pConferma.Location = New System.Drawing.Point(700, 5)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(170, 30)
        Me.pConferma.TabIndex = 136
        Me.pConferma.Text = "Salva e crea file xml"
        Me.pConferma.UseVisualStyleBackColor = True
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(8, 40)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(600, 40)
        Me.Descrizione.TabIndex = 137
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zLunLabel = 100
        Me.Descrizione.zMaxLength = 200
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zTipo = GetType(String)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(620, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(240, 13)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "descrizione dell'invio (facoltativa)"
        '
        'McTab2
        '
        Me.McTab2.Controls.Add(Me.TabDatiDitta)
        Me.McTab2.Controls.Add(Me.TabDatiFatture)
        Me.McTab2.BackColor = System.Drawing.SystemColors.Control
        Me.McTab2.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab2.Location = New System.Drawing.Point(3, 85)
        Me.McTab2.Name = "McTab2"
        Me.McTab2.Size = New System.Drawing.Size(870, 452)
        Me.McTab2.TabIndex = 139
        Me.McTab2.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.McTab2.zColoreLabel = System.Drawing.Color.Blue
        Me.McTab2.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDatiDitta, Me.TabDatiFatture})
        '
        'TabDati
        '
        Me.TabDati.Controls.Add(Me.pIndietro)
        Me.TabDati.Controls.Add(Me.pDatiDitta)
        Me.TabDati.Controls.Add(Me.pDatiFatture)
        Me.TabDati.Controls.Add(Me.NomeFileDs)
        Me.TabDati.Controls.Add(Me.pConferma)
        Me.TabDati.Controls.Add(Me.Descrizione)
        Me.TabDati.Controls.Add(Me.Label7)
        Me.TabDati.Controls.Add(Me.McTab2)
        Me.TabDati.BackColor = System.Drawing.SystemColors.Control
        Me.TabDati.Location = New System.Drawing.Point(2, 22)
        Me.TabDati.Name = "TabDati"
        Me.TabDati.TabIndex = 140
        Me.TabDati.zEnabled = True
        Me.TabDati.zText = "."
        Me.TabDati.zVisible = True
        '
        'McTab1
        '
        Me.McTab1.Controls.Add(Me.TabNuovoApri)
        Me.McTab1.Controls.Add(Me.TabDati)
        Me.McTab1.BackColor = System.Drawing.SystemColors.Control
        Me.McTab1.Dock = System.Windows.Forms.DockStyle.None
        Me.McTab1.Location = New System.Drawing.Point(3, 52)
        Me.McTab1.Name = "McTab1"
        Me.McTab1.Size = New System.Drawing.Size(880, 564)
        Me.McTab1.TabIndex = 141
        Me.McTab1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.McTab1.zColoreLabel = System.Drawing.Color.Blue
        Me.McTab1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabDati})
        '
        'ComunFattureDll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Licenza)
        Me.Controls.Add(Me.LabelTitolo)
        Me.Controls.Add(Me.LabelIstruzioni)
        Me.Controls.Add(Me.pChiudi)
        Me.Controls.Add(Me.McTab1)
        Me.Name = "ComunFattureDll"
        Me.Size = New System.Drawing.Size(893, 674)
        Me.FrameNuovo.ResumeLayout(False)
        CType(Me.GrdFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameApri.ResumeLayout(False)
        Me.FrameAnnullamento.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.PanelDatiDitta.ResumeLayout(False)
        Me.FrameDatiDitta.ResumeLayout(False)
        Me.TabDatiDitta.ResumeLayout(False)
        Me.PanelRiga.ResumeLayout(False)
        Me.FrameRiga.ResumeLayout(False)
        CType(Me.GrRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDatiFatture.ResumeLayout(False)
        Me.McTab2.ResumeLayout(False)
        Me.TabDati.ResumeLayout(False)
        Me.McTab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
