<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerClienteNoCS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerClienteNoCS))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SoloTipoDocX = New BrariZa.Rt()
        Me.SoloTotali = New BrariZa.iDatiText()
        Me.TimeoutWebClient1 = New GeneralCls.TimeoutWebClient()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.SoloIdPaese = New BrariZa.Rt()
        Me.SoloProv = New BrariZa.Rt()
        Me.pConferma1 = New BrariZa.Bottone(Me.components)
        Me.AnnoX = New BrariZa.Rt()
        Me.DatiSuUnicaRiga = New BrariZa.iDatiText()
        Me.SuddivPerPrezzo = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(50, 146)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(179, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaData.zLunLabel = 115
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
        Me.DaData.Location = New System.Drawing.Point(50, 116)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(179, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaData.zLunLabel = 115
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
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(13, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'SoloTipoDocX
        '
        Me.SoloTipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDocX.Location = New System.Drawing.Point(50, 85)
        Me.SoloTipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDocX.Name = "SoloTipoDocX"
        Me.SoloTipoDocX.Size = New System.Drawing.Size(544, 23)
        Me.SoloTipoDocX.TabIndex = 725
        Me.SoloTipoDocX.Value = ""
        Me.SoloTipoDocX.zAllineaDx = False
        Me.SoloTipoDocX.zCaption = "Tipo documento"
        Me.SoloTipoDocX.zColoreBlu = False
        Me.SoloTipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloTipoDocX.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDocX.zEventoBinocolo = False
        Me.SoloTipoDocX.zINIfile = ""
        Me.SoloTipoDocX.zLunCod = 40
        Me.SoloTipoDocX.zLunLabel = 115
        Me.SoloTipoDocX.zMaiuscolo = True
        Me.SoloTipoDocX.zMaxLength = 32767
        Me.SoloTipoDocX.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDocX.zNomeCampoDescr1 = ""
        Me.SoloTipoDocX.zNomeCampoField = ""
        Me.SoloTipoDocX.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDocX.zObbligatorio = False
        Me.SoloTipoDocX.zOrderBy = "cod"
        Me.SoloTipoDocX.zOrdineDescrescente = False
        Me.SoloTipoDocX.zPriorita = 0
        Me.SoloTipoDocX.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDocX.zRsData = ""
        Me.SoloTipoDocX.zSt = Nothing
        Me.SoloTipoDocX.zTipo = GetType(String)
        Me.SoloTipoDocX.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.SoloTipoDocX.zToolTipDescrizione = Nothing
        Me.SoloTipoDocX.zTrePt = False
        '
        'SoloTotali
        '
        Me.SoloTotali.BackColor = System.Drawing.Color.Transparent
        Me.SoloTotali.Location = New System.Drawing.Point(50, 341)
        Me.SoloTotali.Name = "SoloTotali"
        Me.SoloTotali.Size = New System.Drawing.Size(264, 23)
        Me.SoloTotali.TabIndex = 727
        Me.SoloTotali.Value = ""
        Me.SoloTotali.zAllineaDx = False
        Me.SoloTotali.zCaption = "Solo totali per cliente/fornitore (no dettaglio prodotti)"
        Me.SoloTotali.zColoreBlu = False
        Me.SoloTotali.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloTotali.zLunLabel = 100
        Me.SoloTotali.zMaiuscolo = False
        Me.SoloTotali.zMaxDecimali = -1
        Me.SoloTotali.zMaxLength = 32767
        Me.SoloTotali.zMultiLine = False
        Me.SoloTotali.zNomeCampoField = Nothing
        Me.SoloTotali.zNumDecimali = 2
        Me.SoloTotali.zPriorita = 0
        Me.SoloTotali.zRsData = ""
        Me.SoloTotali.zTipo = GetType(Boolean)
        Me.SoloTotali.zToolTipDescrizione = Nothing
        '
        'TimeoutWebClient1
        '
        Me.TimeoutWebClient1.BaseAddress = ""
        Me.TimeoutWebClient1.CachePolicy = Nothing
        Me.TimeoutWebClient1.Credentials = Nothing
        Me.TimeoutWebClient1.Encoding = CType(resources.GetObject("TimeoutWebClient1.Encoding"), System.Text.Encoding)
        Me.TimeoutWebClient1.Headers = CType(resources.GetObject("TimeoutWebClient1.Headers"), System.Net.WebHeaderCollection)
        Me.TimeoutWebClient1.QueryString = CType(resources.GetObject("TimeoutWebClient1.QueryString"), System.Collections.Specialized.NameValueCollection)
        Me.TimeoutWebClient1.Timeout = 60000
        Me.TimeoutWebClient1.UseDefaultCredentials = False
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(122, 218)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 748
        Me.pTutti.Text = "tutti"
        Me.pTutti.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(50, 226)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(455, 23)
        Me.AaConto.TabIndex = 751
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 115
        Me.AaConto.zMaiuscolo = True
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = False
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = False
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = GetType(String)
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(50, 201)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(455, 23)
        Me.DaConto.TabIndex = 750
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 115
        Me.DaConto.zMaiuscolo = True
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = False
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = False
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = GetType(String)
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(50, 176)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(221, 25)
        Me.CFP.TabIndex = 749
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 115
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'SoloIdPaese
        '
        Me.SoloIdPaese.BackColor = System.Drawing.Color.Transparent
        Me.SoloIdPaese.Location = New System.Drawing.Point(50, 284)
        Me.SoloIdPaese.Name = "SoloIdPaese"
        Me.SoloIdPaese.Size = New System.Drawing.Size(397, 23)
        Me.SoloIdPaese.TabIndex = 747
        Me.SoloIdPaese.Value = ""
        Me.SoloIdPaese.zAllineaDx = False
        Me.SoloIdPaese.zCaption = "solo nazione"
        Me.SoloIdPaese.zColoreBlu = False
        Me.SoloIdPaese.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloIdPaese.zEsceAncheSeNonEsiste = False
        Me.SoloIdPaese.zEventoBinocolo = False
        Me.SoloIdPaese.zINIfile = ""
        Me.SoloIdPaese.zLunCod = 30
        Me.SoloIdPaese.zLunLabel = 115
        Me.SoloIdPaese.zMaiuscolo = True
        Me.SoloIdPaese.zMaxLength = 32767
        Me.SoloIdPaese.zNomeCampoDescr = "Descrizione"
        Me.SoloIdPaese.zNomeCampoDescr1 = ""
        Me.SoloIdPaese.zNomeCampoField = "Prov"
        Me.SoloIdPaese.zNomeCampoIngresso = "Cod"
        Me.SoloIdPaese.zObbligatorio = False
        Me.SoloIdPaese.zOrderBy = "cod"
        Me.SoloIdPaese.zOrdineDescrescente = False
        Me.SoloIdPaese.zPriorita = 0
        Me.SoloIdPaese.zRecordSource = "Select * from Nazioni"
        Me.SoloIdPaese.zRsData = "TaInte"
        Me.SoloIdPaese.zSt = Nothing
        Me.SoloIdPaese.zTipo = GetType(String)
        Me.SoloIdPaese.zTitolo = "Nazioni"
        Me.SoloIdPaese.zToolTipDescrizione = Nothing
        Me.SoloIdPaese.zTrePt = False
        '
        'SoloProv
        '
        Me.SoloProv.BackColor = System.Drawing.Color.Transparent
        Me.SoloProv.Location = New System.Drawing.Point(50, 255)
        Me.SoloProv.Name = "SoloProv"
        Me.SoloProv.Size = New System.Drawing.Size(397, 23)
        Me.SoloProv.TabIndex = 746
        Me.SoloProv.Value = ""
        Me.SoloProv.zAllineaDx = False
        Me.SoloProv.zCaption = "solo provincia"
        Me.SoloProv.zColoreBlu = False
        Me.SoloProv.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloProv.zEsceAncheSeNonEsiste = False
        Me.SoloProv.zEventoBinocolo = False
        Me.SoloProv.zINIfile = ""
        Me.SoloProv.zLunCod = 30
        Me.SoloProv.zLunLabel = 115
        Me.SoloProv.zMaiuscolo = True
        Me.SoloProv.zMaxLength = 32767
        Me.SoloProv.zNomeCampoDescr = "Descrizione"
        Me.SoloProv.zNomeCampoDescr1 = ""
        Me.SoloProv.zNomeCampoField = "Prov"
        Me.SoloProv.zNomeCampoIngresso = "Cod"
        Me.SoloProv.zObbligatorio = False
        Me.SoloProv.zOrderBy = "cod"
        Me.SoloProv.zOrdineDescrescente = False
        Me.SoloProv.zPriorita = 0
        Me.SoloProv.zRecordSource = "Select * from Province"
        Me.SoloProv.zRsData = "TaInte"
        Me.SoloProv.zSt = Nothing
        Me.SoloProv.zTipo = GetType(String)
        Me.SoloProv.zTitolo = "Province"
        Me.SoloProv.zToolTipDescrizione = Nothing
        Me.SoloProv.zTrePt = False
        '
        'pConferma1
        '
        Me.pConferma1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma1.ForeColor = System.Drawing.Color.Blue
        Me.pConferma1.Image = CType(resources.GetObject("pConferma1.Image"), System.Drawing.Image)
        Me.pConferma1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma1.Location = New System.Drawing.Point(50, 393)
        Me.pConferma1.Name = "pConferma1"
        Me.pConferma1.Size = New System.Drawing.Size(148, 33)
        Me.pConferma1.TabIndex = 745
        Me.pConferma1.Text = "Conferma"
        Me.pConferma1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma1.UseVisualStyleBackColor = True
        Me.pConferma1.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pConferma1.zTred = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(50, 58)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(179, 24)
        Me.AnnoX.TabIndex = 745
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 115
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
        'DatiSuUnicaRiga
        '
        Me.DatiSuUnicaRiga.BackColor = System.Drawing.Color.Transparent
        Me.DatiSuUnicaRiga.Location = New System.Drawing.Point(50, 364)
        Me.DatiSuUnicaRiga.Name = "DatiSuUnicaRiga"
        Me.DatiSuUnicaRiga.Size = New System.Drawing.Size(186, 23)
        Me.DatiSuUnicaRiga.TabIndex = 752
        Me.DatiSuUnicaRiga.Value = ""
        Me.DatiSuUnicaRiga.zAllineaDx = False
        Me.DatiSuUnicaRiga.zCaption = "Tutti i dati su medesima riga"
        Me.DatiSuUnicaRiga.zColoreBlu = False
        Me.DatiSuUnicaRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DatiSuUnicaRiga.zLunLabel = 100
        Me.DatiSuUnicaRiga.zMaiuscolo = False
        Me.DatiSuUnicaRiga.zMaxDecimali = -1
        Me.DatiSuUnicaRiga.zMaxLength = 32767
        Me.DatiSuUnicaRiga.zMultiLine = False
        Me.DatiSuUnicaRiga.zNomeCampoField = Nothing
        Me.DatiSuUnicaRiga.zNumDecimali = 2
        Me.DatiSuUnicaRiga.zPriorita = 0
        Me.DatiSuUnicaRiga.zRsData = ""
        Me.DatiSuUnicaRiga.zTipo = GetType(Boolean)
        Me.DatiSuUnicaRiga.zToolTipDescrizione = Nothing
        '
        'SuddivPerPrezzo
        '
        Me.SuddivPerPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.SuddivPerPrezzo.Location = New System.Drawing.Point(50, 312)
        Me.SuddivPerPrezzo.Name = "SuddivPerPrezzo"
        Me.SuddivPerPrezzo.Size = New System.Drawing.Size(186, 23)
        Me.SuddivPerPrezzo.TabIndex = 753
        Me.SuddivPerPrezzo.Value = ""
        Me.SuddivPerPrezzo.zAllineaDx = False
        Me.SuddivPerPrezzo.zCaption = "Suddivido per prezzo e sconti"
        Me.SuddivPerPrezzo.zColoreBlu = False
        Me.SuddivPerPrezzo.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SuddivPerPrezzo.zLunLabel = 100
        Me.SuddivPerPrezzo.zMaiuscolo = False
        Me.SuddivPerPrezzo.zMaxDecimali = -1
        Me.SuddivPerPrezzo.zMaxLength = 32767
        Me.SuddivPerPrezzo.zMultiLine = False
        Me.SuddivPerPrezzo.zNomeCampoField = Nothing
        Me.SuddivPerPrezzo.zNumDecimali = 2
        Me.SuddivPerPrezzo.zPriorita = 0
        Me.SuddivPerPrezzo.zRsData = ""
        Me.SuddivPerPrezzo.zTipo = GetType(Boolean)
        Me.SuddivPerPrezzo.zToolTipDescrizione = Nothing
        '
        'MovimentiPerClienteNoCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 451)
        Me.Controls.Add(Me.SuddivPerPrezzo)
        Me.Controls.Add(Me.DatiSuUnicaRiga)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.SoloTipoDocX)
        Me.Controls.Add(Me.SoloIdPaese)
        Me.Controls.Add(Me.SoloProv)
        Me.Controls.Add(Me.pConferma1)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.SoloTotali)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiPerClienteNoCS"
        Me.Text = "Report per cliente o fornitore con quantita ed importi movimentati e fatturati p" & _
    "er prodotto"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents SoloTipoDocX As BrariZa.Rt
    Friend WithEvents SoloTotali As BrariZa.iDatiText
    Friend WithEvents TimeoutWebClient1 As GeneralCls.TimeoutWebClient
    Friend WithEvents pConferma1 As BrariZa.Bottone
    Friend WithEvents SoloIdPaese As BrariZa.Rt
    Friend WithEvents SoloProv As BrariZa.Rt
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents DatiSuUnicaRiga As BrariZa.iDatiText
    Friend WithEvents SuddivPerPrezzo As BrariZa.iDatiText
End Class
