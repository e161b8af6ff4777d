<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EsportaDocumenti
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EsportaDocumenti))
        Me.CFP = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.DaData = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.AnnoX = New BrariZa.Rt()
        Me.TipoDoc = New BrariZa.Rt()
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.AllDXCodArtZenvoBex = New BrariZa.iDatiText()
        Me.AllDXPuntoConsZenvoBex = New BrariZa.iDatiText()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.SfogliaCart = New System.Windows.Forms.Button()
        Me.Cartella = New System.Windows.Forms.TextBox()
        Me.NomeFile = New BrariZa.iDatiText()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.TipoZenvobex = New BrariZa.Rt()
        Me.AproFile = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(139, 156)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(24, 25)
        Me.CFP.TabIndex = 728
        Me.CFP.UseWaitCursor = True
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CFP.zLunLabel = 0
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(37, 158)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(478, 23)
        Me.Conto.TabIndex = 729
        Me.Conto.UseWaitCursor = True
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 90
        Me.Conto.zLunLabel = 130
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = "conto"
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = ""
        Me.Conto.zRsData = ""
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = "Inrerrogazione conti"
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 727
        Me.McHelp1.TabStop = False
        Me.McHelp1.UseWaitCursor = True
        Me.McHelp1.zCaption = "clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "ApprofondimentiZenvoBex.aspx"
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(38, 189)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(194, 24)
        Me.DaData.TabIndex = 722
        Me.DaData.UseWaitCursor = True
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Fatture emesse dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaData.zLunLabel = 130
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
        Me.AaData.Location = New System.Drawing.Point(238, 189)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(83, 23)
        Me.AaData.TabIndex = 723
        Me.AaData.UseWaitCursor = True
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaData.zLunLabel = 20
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
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(37, 97)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(206, 24)
        Me.AnnoX.TabIndex = 726
        Me.AnnoX.UseWaitCursor = True
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 130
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
        'TipoDoc
        '
        Me.TipoDoc.BackColor = System.Drawing.Color.Transparent
        Me.TipoDoc.Location = New System.Drawing.Point(37, 125)
        Me.TipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDoc.Name = "TipoDoc"
        Me.TipoDoc.Size = New System.Drawing.Size(579, 24)
        Me.TipoDoc.TabIndex = 724
        Me.TipoDoc.UseWaitCursor = True
        Me.TipoDoc.Value = ""
        Me.TipoDoc.zAllineaDx = False
        Me.TipoDoc.zCaption = "Tipo documento"
        Me.TipoDoc.zColoreBlu = False
        Me.TipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.TipoDoc.zEsceAncheSeNonEsiste = False
        Me.TipoDoc.zEventoBinocolo = False
        Me.TipoDoc.zINIfile = "Zenvobex,Tipodoc"
        Me.TipoDoc.zLunCod = 50
        Me.TipoDoc.zLunLabel = 130
        Me.TipoDoc.zMaiuscolo = True
        Me.TipoDoc.zMaxLength = 32767
        Me.TipoDoc.zNomeCampoDescr = "Descrizione"
        Me.TipoDoc.zNomeCampoDescr1 = ""
        Me.TipoDoc.zNomeCampoField = ""
        Me.TipoDoc.zNomeCampoIngresso = "Cod"
        Me.TipoDoc.zObbligatorio = False
        Me.TipoDoc.zOrderBy = "cod"
        Me.TipoDoc.zOrdineDescrescente = False
        Me.TipoDoc.zPriorita = 0
        Me.TipoDoc.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDoc.zRsData = ""
        Me.TipoDoc.zSt = Nothing
        Me.TipoDoc.zTipo = GetType(String)
        Me.TipoDoc.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.TipoDoc.zToolTipDescrizione = Nothing
        Me.TipoDoc.zTrePt = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(254, 316)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(262, 33)
        Me.PConferma.TabIndex = 733
        Me.PConferma.Text = "Conferma creazione zenvobex"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.UseWaitCursor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PConferma.zTred = False
        '
        'AllDXCodArtZenvoBex
        '
        Me.AllDXCodArtZenvoBex.BackColor = System.Drawing.Color.Transparent
        Me.AllDXCodArtZenvoBex.Location = New System.Drawing.Point(38, 296)
        Me.AllDXCodArtZenvoBex.Name = "AllDXCodArtZenvoBex"
        Me.AllDXCodArtZenvoBex.Size = New System.Drawing.Size(159, 23)
        Me.AllDXCodArtZenvoBex.TabIndex = 734
        Me.AllDXCodArtZenvoBex.UseWaitCursor = True
        Me.AllDXCodArtZenvoBex.Value = ""
        Me.AllDXCodArtZenvoBex.zAllineaDx = False
        Me.AllDXCodArtZenvoBex.zCaption = "AllDXCodArtZenvoBex"
        Me.AllDXCodArtZenvoBex.zColoreBlu = False
        Me.AllDXCodArtZenvoBex.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AllDXCodArtZenvoBex.zLunLabel = 100
        Me.AllDXCodArtZenvoBex.zMaiuscolo = False
        Me.AllDXCodArtZenvoBex.zMaxDecimali = -1
        Me.AllDXCodArtZenvoBex.zMaxLength = 32767
        Me.AllDXCodArtZenvoBex.zMultiLine = False
        Me.AllDXCodArtZenvoBex.zNomeCampoField = Nothing
        Me.AllDXCodArtZenvoBex.zNumDecimali = 2
        Me.AllDXCodArtZenvoBex.zPriorita = 0
        Me.AllDXCodArtZenvoBex.zRsData = ""
        Me.AllDXCodArtZenvoBex.zTipo = GetType(Boolean)
        Me.AllDXCodArtZenvoBex.zToolTipDescrizione = Nothing
        '
        'AllDXPuntoConsZenvoBex
        '
        Me.AllDXPuntoConsZenvoBex.BackColor = System.Drawing.Color.Transparent
        Me.AllDXPuntoConsZenvoBex.Location = New System.Drawing.Point(38, 316)
        Me.AllDXPuntoConsZenvoBex.Name = "AllDXPuntoConsZenvoBex"
        Me.AllDXPuntoConsZenvoBex.Size = New System.Drawing.Size(146, 23)
        Me.AllDXPuntoConsZenvoBex.TabIndex = 735
        Me.AllDXPuntoConsZenvoBex.UseWaitCursor = True
        Me.AllDXPuntoConsZenvoBex.Value = ""
        Me.AllDXPuntoConsZenvoBex.zAllineaDx = False
        Me.AllDXPuntoConsZenvoBex.zCaption = "AllDXPuntoConsZenvoBex"
        Me.AllDXPuntoConsZenvoBex.zColoreBlu = False
        Me.AllDXPuntoConsZenvoBex.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AllDXPuntoConsZenvoBex.zLunLabel = 100
        Me.AllDXPuntoConsZenvoBex.zMaiuscolo = False
        Me.AllDXPuntoConsZenvoBex.zMaxDecimali = -1
        Me.AllDXPuntoConsZenvoBex.zMaxLength = 32767
        Me.AllDXPuntoConsZenvoBex.zMultiLine = False
        Me.AllDXPuntoConsZenvoBex.zNomeCampoField = Nothing
        Me.AllDXPuntoConsZenvoBex.zNumDecimali = 2
        Me.AllDXPuntoConsZenvoBex.zPriorita = 0
        Me.AllDXPuntoConsZenvoBex.zRsData = ""
        Me.AllDXPuntoConsZenvoBex.zTipo = GetType(Boolean)
        Me.AllDXPuntoConsZenvoBex.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(37, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 43)
        Me.Label2.TabIndex = 739
        Me.Label2.Text = "Cartella di salvataggio file"
        Me.Label2.UseWaitCursor = True
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'SfogliaCart
        '
        Me.SfogliaCart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SfogliaCart.Location = New System.Drawing.Point(522, 225)
        Me.SfogliaCart.Name = "SfogliaCart"
        Me.SfogliaCart.Size = New System.Drawing.Size(60, 24)
        Me.SfogliaCart.TabIndex = 738
        Me.SfogliaCart.Text = "Sfoglia"
        Me.SfogliaCart.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SfogliaCart.UseVisualStyleBackColor = True
        Me.SfogliaCart.UseWaitCursor = True
        '
        'Cartella
        '
        Me.Cartella.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cartella.Location = New System.Drawing.Point(168, 224)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.Size = New System.Drawing.Size(348, 22)
        Me.Cartella.TabIndex = 737
        Me.Cartella.Text = "C:\deddedd\fddfdffd"
        Me.Cartella.UseWaitCursor = True
        '
        'NomeFile
        '
        Me.NomeFile.BackColor = System.Drawing.Color.Transparent
        Me.NomeFile.Location = New System.Drawing.Point(37, 262)
        Me.NomeFile.Name = "NomeFile"
        Me.NomeFile.Size = New System.Drawing.Size(477, 23)
        Me.NomeFile.TabIndex = 740
        Me.NomeFile.UseWaitCursor = True
        Me.NomeFile.Value = ""
        Me.NomeFile.zAllineaDx = False
        Me.NomeFile.zCaption = "Nome File"
        Me.NomeFile.zColoreBlu = False
        Me.NomeFile.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.NomeFile.zLunLabel = 130
        Me.NomeFile.zMaiuscolo = False
        Me.NomeFile.zMaxDecimali = -1
        Me.NomeFile.zMaxLength = 32767
        Me.NomeFile.zMultiLine = False
        Me.NomeFile.zNomeCampoField = "Dt"
        Me.NomeFile.zNumDecimali = 0
        Me.NomeFile.zPriorita = 0
        Me.NomeFile.zRsData = ""
        Me.NomeFile.zTipo = GetType(String)
        Me.NomeFile.zToolTipDescrizione = Nothing
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(389, 4)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(424, 57)
        Me.InfoLicN1.TabIndex = 743
        Me.InfoLicN1.UseWaitCursor = True
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TipoZenvobex
        '
        Me.TipoZenvobex.BackColor = System.Drawing.Color.Transparent
        Me.TipoZenvobex.Location = New System.Drawing.Point(37, 52)
        Me.TipoZenvobex.Name = "TipoZenvobex"
        Me.TipoZenvobex.Size = New System.Drawing.Size(579, 44)
        Me.TipoZenvobex.TabIndex = 744
        Me.TipoZenvobex.UseWaitCursor = True
        Me.TipoZenvobex.Value = ""
        Me.TipoZenvobex.zAllineaDx = False
        Me.TipoZenvobex.zCaption = "Tipo esportazione personalizzata"
        Me.TipoZenvobex.zColoreBlu = False
        Me.TipoZenvobex.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.TipoZenvobex.zEsceAncheSeNonEsiste = False
        Me.TipoZenvobex.zEventoBinocolo = False
        Me.TipoZenvobex.zINIfile = "Zenvobex,TipoZenvobex"
        Me.TipoZenvobex.zLunCod = 50
        Me.TipoZenvobex.zLunLabel = 130
        Me.TipoZenvobex.zMaiuscolo = True
        Me.TipoZenvobex.zMaxLength = 32767
        Me.TipoZenvobex.zNomeCampoDescr = "descrizione"
        Me.TipoZenvobex.zNomeCampoDescr1 = ""
        Me.TipoZenvobex.zNomeCampoField = ""
        Me.TipoZenvobex.zNomeCampoIngresso = "cod"
        Me.TipoZenvobex.zObbligatorio = False
        Me.TipoZenvobex.zOrderBy = "utente"
        Me.TipoZenvobex.zOrdineDescrescente = False
        Me.TipoZenvobex.zPriorita = 0
        Me.TipoZenvobex.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='Zenvobex'"
        Me.TipoZenvobex.zRsData = ""
        Me.TipoZenvobex.zSt = Nothing
        Me.TipoZenvobex.zTipo = GetType(String)
        Me.TipoZenvobex.zTitolo = "Funzioni Personalizzate 'ImportFatXml'"
        Me.TipoZenvobex.zToolTipDescrizione = Nothing
        Me.TipoZenvobex.zTrePt = False
        '
        'AproFile
        '
        Me.AproFile.BackColor = System.Drawing.Color.Transparent
        Me.AproFile.Location = New System.Drawing.Point(520, 267)
        Me.AproFile.Name = "AproFile"
        Me.AproFile.Size = New System.Drawing.Size(101, 18)
        Me.AproFile.TabIndex = 746
        Me.AproFile.UseWaitCursor = True
        Me.AproFile.Value = ""
        Me.AproFile.zAllineaDx = False
        Me.AproFile.zCaption = "apro il file al termine"
        Me.AproFile.zColoreBlu = False
        Me.AproFile.zDimensione = CType(5, BrariZa.Varie.Dimensioni)
        Me.AproFile.zLunLabel = 100
        Me.AproFile.zMaiuscolo = False
        Me.AproFile.zMaxDecimali = -1
        Me.AproFile.zMaxLength = 32767
        Me.AproFile.zMultiLine = False
        Me.AproFile.zNomeCampoField = Nothing
        Me.AproFile.zNumDecimali = 2
        Me.AproFile.zPriorita = 0
        Me.AproFile.zRsData = ""
        Me.AproFile.zTipo = GetType(Boolean)
        Me.AproFile.zToolTipDescrizione = Nothing
        '
        'EsportaDocumenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 379)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.NomeFile)
        Me.Controls.Add(Me.AproFile)
        Me.Controls.Add(Me.AllDXCodArtZenvoBex)
        Me.Controls.Add(Me.AllDXPuntoConsZenvoBex)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.TipoZenvobex)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SfogliaCart)
        Me.Controls.Add(Me.Cartella)
        Me.Controls.Add(Me.PConferma)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.TipoDoc)
        Me.Name = "EsportaDocumenti"
        Me.Text = "Esportazione doocumenti "
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents TipoDoc As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents AllDXCodArtZenvoBex As BrariZa.iDatiText
    Friend WithEvents AllDXPuntoConsZenvoBex As BrariZa.iDatiText
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents SfogliaCart As System.Windows.Forms.Button
    Friend WithEvents Cartella As System.Windows.Forms.TextBox
    Friend WithEvents NomeFile As BrariZa.iDatiText
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents TipoZenvobex As BrariZa.Rt
    Friend WithEvents AproFile As BrariZa.iDatiText
End Class
