<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportazMassivaFattXml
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportazMassivaFattXml))
        Me.Sfoglia = New System.Windows.Forms.Button()
        Me.OptDefinitiva = New System.Windows.Forms.RadioButton()
        Me.OptSimulata = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataRegMassiva = New BrariZa.iDatiText()
        Me.NprotUgualeNdoc = New BrariZa.iDatiText()
        Me.Pagamento = New BrariZa.Rt()
        Me.CodImportazione = New BrariZa.Rt()
        Me.Cartella = New BrariZa.iDatiText()
        Me.pOK = New BrariZa.Bottone(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.OptDataRegUgualeDataFat = New System.Windows.Forms.RadioButton()
        Me.OptDataRegFissa = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.AncheXmlDestinatiAdAltraPiva = New BrariZa.iDatiText()
        Me.Panel1.SuspendLayout
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'Sfoglia
        '
        Me.Sfoglia.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.Sfoglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Sfoglia.Location = New System.Drawing.Point(694, 101)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(55, 31)
        Me.Sfoglia.TabIndex = 341
        Me.Sfoglia.Text = "Sfoglia"
        Me.Sfoglia.UseVisualStyleBackColor = true
        '
        'OptDefinitiva
        '
        Me.OptDefinitiva.AutoSize = true
        Me.OptDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptDefinitiva.Location = New System.Drawing.Point(11, 24)
        Me.OptDefinitiva.Name = "OptDefinitiva"
        Me.OptDefinitiva.Size = New System.Drawing.Size(172, 22)
        Me.OptDefinitiva.TabIndex = 724
        Me.OptDefinitiva.Text = "importazione definitiva"
        Me.OptDefinitiva.UseVisualStyleBackColor = true
        '
        'OptSimulata
        '
        Me.OptSimulata.AutoSize = true
        Me.OptSimulata.Checked = true
        Me.OptSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.OptSimulata.Location = New System.Drawing.Point(12, 5)
        Me.OptSimulata.Name = "OptSimulata"
        Me.OptSimulata.Size = New System.Drawing.Size(171, 22)
        Me.OptSimulata.TabIndex = 723
        Me.OptSimulata.TabStop = true
        Me.OptSimulata.Text = "importazione simulata"
        Me.OptSimulata.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(111, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 16)
        Me.Label1.TabIndex = 726
        Me.Label1.Text = "Nella cartella sono presenti n. XXX files xml"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 13)
        Me.Label2.TabIndex = 729
        Me.Label2.Text = "Data Registrazione (solo per fatture passive)"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(12, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 730
        Me.Label3.Text = "solo per fatture emesse:"
        '
        'DataRegMassiva
        '
        Me.DataRegMassiva.BackColor = System.Drawing.Color.Transparent
        Me.DataRegMassiva.Location = New System.Drawing.Point(76, 26)
        Me.DataRegMassiva.Name = "DataRegMassiva"
        Me.DataRegMassiva.Size = New System.Drawing.Size(57, 20)
        Me.DataRegMassiva.TabIndex = 728
        Me.DataRegMassiva.Value = ""
        Me.DataRegMassiva.zAllineaDx = false
        Me.DataRegMassiva.zCaption = "Data Registrazione"
        Me.DataRegMassiva.zColoreBlu = false
        Me.DataRegMassiva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DataRegMassiva.zLunLabel = 0
        Me.DataRegMassiva.zMaiuscolo = false
        Me.DataRegMassiva.zMaxDecimali = -1
        Me.DataRegMassiva.zMaxLength = 32767
        Me.DataRegMassiva.zMultiLine = false
        Me.DataRegMassiva.zNomeCampoField = "Dt"
        Me.DataRegMassiva.zNumDecimali = 0
        Me.DataRegMassiva.zPriorita = 0
        Me.DataRegMassiva.zRsData = ""
        Me.DataRegMassiva.zTipo = GetType(Date)
        Me.DataRegMassiva.zToolTipDescrizione = Nothing
        '
        'NprotUgualeNdoc
        '
        Me.NprotUgualeNdoc.BackColor = System.Drawing.Color.Transparent
        Me.NprotUgualeNdoc.Location = New System.Drawing.Point(131, 198)
        Me.NprotUgualeNdoc.Name = "NprotUgualeNdoc"
        Me.NprotUgualeNdoc.Size = New System.Drawing.Size(199, 20)
        Me.NprotUgualeNdoc.TabIndex = 727
        Me.NprotUgualeNdoc.Value = ""
        Me.NprotUgualeNdoc.zAllineaDx = false
        Me.NprotUgualeNdoc.zCaption = "Assegna N.protocollo = N.documento"
        Me.NprotUgualeNdoc.zColoreBlu = false
        Me.NprotUgualeNdoc.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NprotUgualeNdoc.zLunLabel = 100
        Me.NprotUgualeNdoc.zMaiuscolo = false
        Me.NprotUgualeNdoc.zMaxDecimali = -1
        Me.NprotUgualeNdoc.zMaxLength = 32767
        Me.NprotUgualeNdoc.zMultiLine = false
        Me.NprotUgualeNdoc.zNomeCampoField = Nothing
        Me.NprotUgualeNdoc.zNumDecimali = 2
        Me.NprotUgualeNdoc.zPriorita = 0
        Me.NprotUgualeNdoc.zRsData = ""
        Me.NprotUgualeNdoc.zTipo = GetType(Boolean)
        Me.NprotUgualeNdoc.zToolTipDescrizione = Nothing
        '
        'Pagamento
        '
        Me.Pagamento.BackColor = System.Drawing.Color.Transparent
        Me.Pagamento.Location = New System.Drawing.Point(12, 148)
        Me.Pagamento.Name = "Pagamento"
        Me.Pagamento.Size = New System.Drawing.Size(532, 42)
        Me.Pagamento.TabIndex = 725
        Me.Pagamento.Value = ""
        Me.Pagamento.zAllineaDx = false
        Me.Pagamento.zCaption = "Codice pagamento da inserire sui nuovi soggetti importati"
        Me.Pagamento.zColoreBlu = false
        Me.Pagamento.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Pagamento.zEsceAncheSeNonEsiste = false
        Me.Pagamento.zEventoBinocolo = false
        Me.Pagamento.zINIfile = ""
        Me.Pagamento.zLunCod = 50
        Me.Pagamento.zLunLabel = 100
        Me.Pagamento.zMaiuscolo = true
        Me.Pagamento.zMaxLength = 32767
        Me.Pagamento.zNomeCampoDescr = "Descrizione"
        Me.Pagamento.zNomeCampoDescr1 = ""
        Me.Pagamento.zNomeCampoField = ""
        Me.Pagamento.zNomeCampoIngresso = "Cod"
        Me.Pagamento.zObbligatorio = false
        Me.Pagamento.zOrderBy = "cod"
        Me.Pagamento.zOrdineDescrescente = false
        Me.Pagamento.zPriorita = 0
        Me.Pagamento.zRecordSource = "Select * from zpagamento"
        Me.Pagamento.zRsData = ""
        Me.Pagamento.zSt = Nothing
        Me.Pagamento.zTipo = GetType(String)
        Me.Pagamento.zTitolo = "Ricerca codici pagamento"
        Me.Pagamento.zToolTipDescrizione = Nothing
        Me.Pagamento.zTrePt = false
        '
        'CodImportazione
        '
        Me.CodImportazione.BackColor = System.Drawing.Color.Transparent
        Me.CodImportazione.Location = New System.Drawing.Point(12, 65)
        Me.CodImportazione.Name = "CodImportazione"
        Me.CodImportazione.Size = New System.Drawing.Size(679, 31)
        Me.CodImportazione.TabIndex = 722
        Me.CodImportazione.Value = ""
        Me.CodImportazione.zAllineaDx = false
        Me.CodImportazione.zCaption = "Codice Importazione personalizzata"
        Me.CodImportazione.zColoreBlu = false
        Me.CodImportazione.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodImportazione.zEsceAncheSeNonEsiste = false
        Me.CodImportazione.zEventoBinocolo = false
        Me.CodImportazione.zINIfile = ""
        Me.CodImportazione.zLunCod = 50
        Me.CodImportazione.zLunLabel = 100
        Me.CodImportazione.zMaiuscolo = true
        Me.CodImportazione.zMaxLength = 32767
        Me.CodImportazione.zNomeCampoDescr = "descrizione"
        Me.CodImportazione.zNomeCampoDescr1 = ""
        Me.CodImportazione.zNomeCampoField = ""
        Me.CodImportazione.zNomeCampoIngresso = "cod"
        Me.CodImportazione.zObbligatorio = false
        Me.CodImportazione.zOrderBy = "utente"
        Me.CodImportazione.zOrdineDescrescente = false
        Me.CodImportazione.zPriorita = 0
        Me.CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='ImportFatXml'"
        Me.CodImportazione.zRsData = ""
        Me.CodImportazione.zSt = Nothing
        Me.CodImportazione.zTipo = GetType(String)
        Me.CodImportazione.zTitolo = "Funzioni Personalizzate 'ImportFatXml'"
        Me.CodImportazione.zToolTipDescrizione = Nothing
        Me.CodImportazione.zTrePt = false
        '
        'Cartella
        '
        Me.Cartella.BackColor = System.Drawing.Color.Transparent
        Me.Cartella.Location = New System.Drawing.Point(12, 98)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.Size = New System.Drawing.Size(679, 38)
        Me.Cartella.TabIndex = 340
        Me.Cartella.Value = ""
        Me.Cartella.zAllineaDx = false
        Me.Cartella.zCaption = "Cartella contenente i files da importare"
        Me.Cartella.zColoreBlu = false
        Me.Cartella.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Cartella.zLunLabel = 100
        Me.Cartella.zMaiuscolo = false
        Me.Cartella.zMaxDecimali = -1
        Me.Cartella.zMaxLength = 32767
        Me.Cartella.zMultiLine = false
        Me.Cartella.zNomeCampoField = ""
        Me.Cartella.zNumDecimali = 0
        Me.Cartella.zPriorita = 0
        Me.Cartella.zRsData = ""
        Me.Cartella.zTipo = GetType(String)
        Me.Cartella.zToolTipDescrizione = Nothing
        '
        'pOK
        '
        Me.pOK.AutoSize = true
        Me.pOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
        Me.pOK.ForeColor = System.Drawing.Color.Blue
        Me.pOK.Image = CType(resources.GetObject("pOK.Image"),System.Drawing.Image)
        Me.pOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pOK.Location = New System.Drawing.Point(558, 280)
        Me.pOK.Name = "pOK"
        Me.pOK.Size = New System.Drawing.Size(111, 33)
        Me.pOK.TabIndex = 339
        Me.pOK.Text = "Conferma"
        Me.pOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pOK.UseVisualStyleBackColor = true
        Me.pOK.zTipo = BrariZa.Bottone.TipiBottone.StampaDB
        Me.pOK.zTred = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(556, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 12)
        Me.Label4.TabIndex = 732
        Me.Label4.Text = "guarda il contenuto della cartella"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.Label5.Location = New System.Drawing.Point(44, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(669, 41)
        Me.Label5.TabIndex = 733
        Me.Label5.Text = "L'importazione massiva è una funzione personalizzabile secondo le esigenze dell'u"& _ 
    "tente."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Lo staff di TalreDor è disponibile per qualisiasi es"& _ 
    "igenza all'inditrizzo supporto@assistenza.example "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'OptDataRegUgualeDataFat
        '
        Me.OptDataRegUgualeDataFat.AutoSize = true
        Me.OptDataRegUgualeDataFat.Location = New System.Drawing.Point(34, 44)
        Me.OptDataRegUgualeDataFat.Name = "OptDataRegUgualeDataFat"
        Me.OptDataRegUgualeDataFat.Size = New System.Drawing.Size(152, 17)
        Me.OptDataRegUgualeDataFat.TabIndex = 734
        Me.OptDataRegUgualeDataFat.Text = "fine mese della data fattura"
        Me.OptDataRegUgualeDataFat.UseVisualStyleBackColor = true
        '
        'OptDataRegFissa
        '
        Me.OptDataRegFissa.AutoSize = true
        Me.OptDataRegFissa.Checked = true
        Me.OptDataRegFissa.Location = New System.Drawing.Point(34, 26)
        Me.OptDataRegFissa.Name = "OptDataRegFissa"
        Me.OptDataRegFissa.Size = New System.Drawing.Size(46, 17)
        Me.OptDataRegFissa.TabIndex = 735
        Me.OptDataRegFissa.TabStop = true
        Me.OptDataRegFissa.Text = "fissa"
        Me.OptDataRegFissa.UseVisualStyleBackColor = true
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OptDefinitiva)
        Me.Panel1.Controls.Add(Me.OptSimulata)
        Me.Panel1.Location = New System.Drawing.Point(514, 211)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(186, 52)
        Me.Panel1.TabIndex = 736
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DataRegMassiva)
        Me.Panel2.Controls.Add(Me.OptDataRegUgualeDataFat)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.OptDataRegFissa)
        Me.Panel2.Location = New System.Drawing.Point(12, 229)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(223, 71)
        Me.Panel2.TabIndex = 737
        '
        'AncheXmlDestinatiAdAltraPiva
        '
        Me.AncheXmlDestinatiAdAltraPiva.BackColor = System.Drawing.Color.Transparent
        Me.AncheXmlDestinatiAdAltraPiva.Location = New System.Drawing.Point(539, 263)
        Me.AncheXmlDestinatiAdAltraPiva.Name = "AncheXmlDestinatiAdAltraPiva"
        Me.AncheXmlDestinatiAdAltraPiva.Size = New System.Drawing.Size(152, 20)
        Me.AncheXmlDestinatiAdAltraPiva.TabIndex = 738
        Me.AncheXmlDestinatiAdAltraPiva.Value = ""
        Me.AncheXmlDestinatiAdAltraPiva.zAllineaDx = false
        Me.AncheXmlDestinatiAdAltraPiva.zCaption = "AncheXmlDestinatiAdAltraPiva"
        Me.AncheXmlDestinatiAdAltraPiva.zColoreBlu = false
        Me.AncheXmlDestinatiAdAltraPiva.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AncheXmlDestinatiAdAltraPiva.zLunLabel = 100
        Me.AncheXmlDestinatiAdAltraPiva.zMaiuscolo = false
        Me.AncheXmlDestinatiAdAltraPiva.zMaxDecimali = -1
        Me.AncheXmlDestinatiAdAltraPiva.zMaxLength = 32767
        Me.AncheXmlDestinatiAdAltraPiva.zMultiLine = false
        Me.AncheXmlDestinatiAdAltraPiva.zNomeCampoField = Nothing
        Me.AncheXmlDestinatiAdAltraPiva.zNumDecimali = 2
        Me.AncheXmlDestinatiAdAltraPiva.zPriorita = 0
        Me.AncheXmlDestinatiAdAltraPiva.zRsData = ""
        Me.AncheXmlDestinatiAdAltraPiva.zTipo = GetType(Boolean)
        Me.AncheXmlDestinatiAdAltraPiva.zToolTipDescrizione = Nothing
        '
        'ImportazMassivaFattXml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(763, 326)
        Me.Controls.Add(Me.pOK)
        Me.Controls.Add(Me.AncheXmlDestinatiAdAltraPiva)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.NprotUgualeNdoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pagamento)
        Me.Controls.Add(Me.CodImportazione)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.Cartella)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ImportazMassivaFattXml"
        Me.Text = "Importazione massiva fatture elettroniche"
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents pOK As BrariZa.Bottone
    Friend WithEvents Cartella As BrariZa.iDatiText
    Friend WithEvents Sfoglia As System.Windows.Forms.Button
    Friend WithEvents CodImportazione As BrariZa.Rt
    Friend WithEvents OptDefinitiva As System.Windows.Forms.RadioButton
    Friend WithEvents OptSimulata As System.Windows.Forms.RadioButton
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NprotUgualeNdoc As BrariZa.iDatiText
    Friend WithEvents DataRegMassiva As BrariZa.iDatiText
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents OptDataRegUgualeDataFat As System.Windows.Forms.RadioButton
    Friend WithEvents OptDataRegFissa As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents AncheXmlDestinatiAdAltraPiva As BrariZa.iDatiText
End Class
