<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerProdottoNoCS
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerProdottoNoCS))
        Me.AaData = New BrariZa.iDatiText
        Me.DaData = New BrariZa.iDatiText
        Me.DaProdotto = New BrariZa.Rt
        Me.AaProdotto = New BrariZa.Rt
        Me.McHelp1 = New BrariZa.McHelp
        Me.pTutti = New System.Windows.Forms.Button
        Me.pConferma = New BrariZa.Bottone(Me.components)
        Me.SoloCategoriaMag = New BrariZa.Rt
        Me.AncheEstremiScarichi = New BrariZa.iDatiText
        Me.SoloTipoDocX = New BrariZa.Rt
        Me.DataInizioMovMag = New BrariZa.iDatiText
        Me.CS = New BrariZa.RtCombo
        Me.SoloTotali = New BrariZa.iDatiText
        Me.SoloCodDest = New BrariZa.Rt
        Me.Conto = New BrariZa.Rt
        Me.CFP = New BrariZa.RtCombo
        Me.TimeoutWebClient1 = New GeneralCls.TimeoutWebClient
        Me.pConferma2 = New BrariZa.Bottone(Me.components)
        Me.AnnoX = New BrariZa.Rt
        Me.OptNormale = New System.Windows.Forms.RadioButton
        Me.OptPerMese = New System.Windows.Forms.RadioButton
        Me.OptQuantita = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.AncheAnnoPrec2 = New BrariZa.iDatiText
        Me.OptTutto = New System.Windows.Forms.RadioButton
        Me.OptImporti = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pConferma1 = New BrariZa.Bottone(Me.components)
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(3, 88)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(132, 24)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaData.zLunLabel = 70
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
        Me.DaData.Location = New System.Drawing.Point(3, 64)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(132, 24)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaData.zLunLabel = 70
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
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(105, 189)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.DaProdotto.TabIndex = 56
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DaProdotto.zEsceAncheSeNonEsiste = False
        Me.DaProdotto.zEventoBinocolo = False
        Me.DaProdotto.zINIfile = ""
        Me.DaProdotto.zLunCod = 120
        Me.DaProdotto.zLunLabel = 110
        Me.DaProdotto.zMaiuscolo = True
        Me.DaProdotto.zMaxLength = 32767
        Me.DaProdotto.zNomeCampoDescr = "Descrizione"
        Me.DaProdotto.zNomeCampoDescr1 = ""
        Me.DaProdotto.zNomeCampoField = "conto"
        Me.DaProdotto.zNomeCampoIngresso = "cod"
        Me.DaProdotto.zObbligatorio = False
        Me.DaProdotto.zOrderBy = "cod"
        Me.DaProdotto.zOrdineDescrescente = False
        Me.DaProdotto.zPriorita = 0
        Me.DaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.DaProdotto.zRsData = ""
        Me.DaProdotto.zSt = Nothing
        Me.DaProdotto.zTipo = GetType(String)
        Me.DaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.DaProdotto.zToolTipDescrizione = Nothing
        Me.DaProdotto.zTrePt = False
        '
        'AaProdotto
        '
        Me.AaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.AaProdotto.Location = New System.Drawing.Point(105, 214)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.AaProdotto.TabIndex = 70
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AaProdotto.zEsceAncheSeNonEsiste = False
        Me.AaProdotto.zEventoBinocolo = False
        Me.AaProdotto.zINIfile = ""
        Me.AaProdotto.zLunCod = 120
        Me.AaProdotto.zLunLabel = 110
        Me.AaProdotto.zMaiuscolo = True
        Me.AaProdotto.zMaxLength = 32767
        Me.AaProdotto.zNomeCampoDescr = "Descrizione"
        Me.AaProdotto.zNomeCampoDescr1 = ""
        Me.AaProdotto.zNomeCampoField = "conto"
        Me.AaProdotto.zNomeCampoIngresso = "cod"
        Me.AaProdotto.zObbligatorio = False
        Me.AaProdotto.zOrderBy = "cod"
        Me.AaProdotto.zOrdineDescrescente = False
        Me.AaProdotto.zPriorita = 0
        Me.AaProdotto.zRecordSource = "select * from zCodiciRiga"
        Me.AaProdotto.zRsData = ""
        Me.AaProdotto.zSt = Nothing
        Me.AaProdotto.zTipo = GetType(String)
        Me.AaProdotto.zTitolo = "Inrerrogazione prodotti"
        Me.AaProdotto.zToolTipDescrizione = Nothing
        Me.AaProdotto.zTrePt = False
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
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.McHelp1.zFileDaAprire = "ElencoProdotti-McHelp1.html"
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(172, 204)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pConferma
        '
        Me.pConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma.ForeColor = System.Drawing.Color.Blue
        Me.pConferma.Image = CType(resources.GetObject("pConferma.Image"), System.Drawing.Image)
        Me.pConferma.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma.Location = New System.Drawing.Point(590, 165)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(244, 33)
        Me.pConferma.TabIndex = 531
        Me.pConferma.Text = "Conferma (normale)"
        Me.pConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma.UseVisualStyleBackColor = True
        Me.pConferma.Visible = False
        Me.pConferma.zTipo = BrariZa.Bottone.TipiBottone.Elabora_verde
        Me.pConferma.zTred = False
        '
        'SoloCategoriaMag
        '
        Me.SoloCategoriaMag.BackColor = System.Drawing.Color.Transparent
        Me.SoloCategoriaMag.Location = New System.Drawing.Point(104, 240)
        Me.SoloCategoriaMag.Name = "SoloCategoriaMag"
        Me.SoloCategoriaMag.Size = New System.Drawing.Size(538, 23)
        Me.SoloCategoriaMag.TabIndex = 717
        Me.SoloCategoriaMag.Value = ""
        Me.SoloCategoriaMag.zAllineaDx = False
        Me.SoloCategoriaMag.zCaption = "Solo categoria"
        Me.SoloCategoriaMag.zColoreBlu = False
        Me.SoloCategoriaMag.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloCategoriaMag.zEsceAncheSeNonEsiste = False
        Me.SoloCategoriaMag.zEventoBinocolo = True
        Me.SoloCategoriaMag.zINIfile = ""
        Me.SoloCategoriaMag.zLunCod = 120
        Me.SoloCategoriaMag.zLunLabel = 110
        Me.SoloCategoriaMag.zMaiuscolo = True
        Me.SoloCategoriaMag.zMaxLength = 32767
        Me.SoloCategoriaMag.zNomeCampoDescr = "DescrizioneEstesa"
        Me.SoloCategoriaMag.zNomeCampoDescr1 = ""
        Me.SoloCategoriaMag.zNomeCampoField = ""
        Me.SoloCategoriaMag.zNomeCampoIngresso = "CodFiglio"
        Me.SoloCategoriaMag.zObbligatorio = False
        Me.SoloCategoriaMag.zOrderBy = "CodFiglio"
        Me.SoloCategoriaMag.zOrdineDescrescente = False
        Me.SoloCategoriaMag.zPriorita = 0
        Me.SoloCategoriaMag.zRecordSource = "Select * from zCategorieMag"
        Me.SoloCategoriaMag.zRsData = ""
        Me.SoloCategoriaMag.zSt = Nothing
        Me.SoloCategoriaMag.zTipo = GetType(String)
        Me.SoloCategoriaMag.zTitolo = "Ricerca"
        Me.SoloCategoriaMag.zToolTipDescrizione = Nothing
        Me.SoloCategoriaMag.zTrePt = False
        '
        'AncheEstremiScarichi
        '
        Me.AncheEstremiScarichi.BackColor = System.Drawing.Color.Transparent
        Me.AncheEstremiScarichi.Location = New System.Drawing.Point(8, 6)
        Me.AncheEstremiScarichi.Name = "AncheEstremiScarichi"
        Me.AncheEstremiScarichi.Size = New System.Drawing.Size(238, 23)
        Me.AncheEstremiScarichi.TabIndex = 718
        Me.AncheEstremiScarichi.Value = ""
        Me.AncheEstremiScarichi.zAllineaDx = False
        Me.AncheEstremiScarichi.zCaption = "Anche estremi degli ordini e dei lotti scaricati"
        Me.AncheEstremiScarichi.zColoreBlu = False
        Me.AncheEstremiScarichi.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AncheEstremiScarichi.zLunLabel = 100
        Me.AncheEstremiScarichi.zMaiuscolo = False
        Me.AncheEstremiScarichi.zMaxDecimali = -1
        Me.AncheEstremiScarichi.zMaxLength = 32767
        Me.AncheEstremiScarichi.zMultiLine = False
        Me.AncheEstremiScarichi.zNomeCampoField = Nothing
        Me.AncheEstremiScarichi.zNumDecimali = 2
        Me.AncheEstremiScarichi.zPriorita = 0
        Me.AncheEstremiScarichi.zRsData = ""
        Me.AncheEstremiScarichi.zTipo = GetType(Boolean)
        Me.AncheEstremiScarichi.zToolTipDescrizione = Nothing
        '
        'SoloTipoDocX
        '
        Me.SoloTipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDocX.Location = New System.Drawing.Point(99, 119)
        Me.SoloTipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDocX.Name = "SoloTipoDocX"
        Me.SoloTipoDocX.Size = New System.Drawing.Size(544, 23)
        Me.SoloTipoDocX.TabIndex = 725
        Me.SoloTipoDocX.Value = ""
        Me.SoloTipoDocX.zAllineaDx = False
        Me.SoloTipoDocX.zCaption = "Tipo documento"
        Me.SoloTipoDocX.zColoreBlu = False
        Me.SoloTipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.SoloTipoDocX.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDocX.zEventoBinocolo = False
        Me.SoloTipoDocX.zINIfile = ""
        Me.SoloTipoDocX.zLunCod = 40
        Me.SoloTipoDocX.zLunLabel = 110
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
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = False
        Me.DataInizioMovMag.Location = New System.Drawing.Point(355, 12)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(226, 20)
        Me.DataInizioMovMag.TabIndex = 724
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.Visible = False
        Me.DataInizioMovMag.zAllineaDx = False
        Me.DataInizioMovMag.zCaption = "data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zColoreBlu = False
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.DataInizioMovMag.zLunLabel = 185
        Me.DataInizioMovMag.zMaiuscolo = False
        Me.DataInizioMovMag.zMaxDecimali = -1
        Me.DataInizioMovMag.zMaxLength = 32767
        Me.DataInizioMovMag.zMultiLine = False
        Me.DataInizioMovMag.zNomeCampoField = "Dt"
        Me.DataInizioMovMag.zNumDecimali = 0
        Me.DataInizioMovMag.zPriorita = 0
        Me.DataInizioMovMag.zRsData = ""
        Me.DataInizioMovMag.zTipo = GetType(Date)
        Me.DataInizioMovMag.zToolTipDescrizione = Nothing
        '
        'CS
        '
        Me.CS.BackColor = System.Drawing.SystemColors.Control
        Me.CS.Location = New System.Drawing.Point(100, 137)
        Me.CS.Name = "CS"
        Me.CS.Size = New System.Drawing.Size(290, 46)
        Me.CS.TabIndex = 726
        Me.CS.Value = ""
        Me.CS.zAllineaDx = False
        Me.CS.zCaption = "Movimentazione magazzino"
        Me.CS.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CS.zLunLabel = 110
        Me.CS.zNomeCampoField = ""
        Me.CS.zPriorita = 3
        Me.CS.zRecordSource = "select cod,descrizione from CS"
        Me.CS.zRsData = ""
        Me.CS.zT1Invisible = False
        '
        'SoloTotali
        '
        Me.SoloTotali.BackColor = System.Drawing.Color.Transparent
        Me.SoloTotali.Location = New System.Drawing.Point(8, 28)
        Me.SoloTotali.Name = "SoloTotali"
        Me.SoloTotali.Size = New System.Drawing.Size(264, 23)
        Me.SoloTotali.TabIndex = 727
        Me.SoloTotali.Value = ""
        Me.SoloTotali.zAllineaDx = False
        Me.SoloTotali.zCaption = "Solo totali per prodotto (no dettaglio registrazioni)"
        Me.SoloTotali.zColoreBlu = False
        Me.SoloTotali.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        'SoloCodDest
        '
        Me.SoloCodDest.BackColor = System.Drawing.Color.Transparent
        Me.SoloCodDest.Location = New System.Drawing.Point(105, 295)
        Me.SoloCodDest.Name = "SoloCodDest"
        Me.SoloCodDest.Size = New System.Drawing.Size(537, 24)
        Me.SoloCodDest.TabIndex = 737
        Me.SoloCodDest.Value = ""
        Me.SoloCodDest.zAllineaDx = False
        Me.SoloCodDest.zCaption = "solo destinazione"
        Me.SoloCodDest.zColoreBlu = False
        Me.SoloCodDest.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SoloCodDest.zEsceAncheSeNonEsiste = False
        Me.SoloCodDest.zEventoBinocolo = False
        Me.SoloCodDest.zINIfile = ""
        Me.SoloCodDest.zLunCod = 70
        Me.SoloCodDest.zLunLabel = 110
        Me.SoloCodDest.zMaiuscolo = False
        Me.SoloCodDest.zMaxLength = 32767
        Me.SoloCodDest.zNomeCampoDescr = "Indirizzo"
        Me.SoloCodDest.zNomeCampoDescr1 = ""
        Me.SoloCodDest.zNomeCampoField = ""
        Me.SoloCodDest.zNomeCampoIngresso = "CodDest"
        Me.SoloCodDest.zObbligatorio = False
        Me.SoloCodDest.zOrderBy = "CodDest"
        Me.SoloCodDest.zOrdineDescrescente = True
        Me.SoloCodDest.zPriorita = 0
        Me.SoloCodDest.zRecordSource = "SELECT  CodDest,ragsocb  as Indirizzo,  tipo,posi, id from Anagrafiche_R where 1" & _
            "=0"
        Me.SoloCodDest.zRsData = "TaInteFatt"
        Me.SoloCodDest.zSt = Nothing
        Me.SoloCodDest.zTipo = GetType(String)
        Me.SoloCodDest.zTitolo = "Desrinazioni merce"
        Me.SoloCodDest.zToolTipDescrizione = Nothing
        Me.SoloCodDest.zTrePt = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(256, 272)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(387, 23)
        Me.Conto.TabIndex = 736
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 90
        Me.Conto.zLunLabel = 0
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
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(105, 262)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(150, 41)
        Me.CFP.TabIndex = 735
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Solo cliente o fornitore"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CFP.zLunLabel = 110
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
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
        'pConferma2
        '
        Me.pConferma2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma2.ForeColor = System.Drawing.Color.Blue
        Me.pConferma2.Image = CType(resources.GetObject("pConferma2.Image"), System.Drawing.Image)
        Me.pConferma2.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma2.Location = New System.Drawing.Point(31, 126)
        Me.pConferma2.Name = "pConferma2"
        Me.pConferma2.Size = New System.Drawing.Size(265, 33)
        Me.pConferma2.TabIndex = 738
        Me.pConferma2.Text = "Conferma (per mese)"
        Me.pConferma2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma2.UseVisualStyleBackColor = True
        Me.pConferma2.zTipo = BrariZa.Bottone.TipiBottone.Elabora_verde
        Me.pConferma2.zTred = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(48, 80)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(110, 23)
        Me.AnnoX.TabIndex = 739
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 45
        Me.AnnoX.zLunLabel = 40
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
        'OptNormale
        '
        Me.OptNormale.AutoSize = True
        Me.OptNormale.Checked = True
        Me.OptNormale.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNormale.Location = New System.Drawing.Point(147, 77)
        Me.OptNormale.Name = "OptNormale"
        Me.OptNormale.Size = New System.Drawing.Size(129, 22)
        Me.OptNormale.TabIndex = 740
        Me.OptNormale.TabStop = True
        Me.OptNormale.Text = "Report normale"
        Me.OptNormale.UseVisualStyleBackColor = True
        '
        'OptPerMese
        '
        Me.OptPerMese.AutoSize = True
        Me.OptPerMese.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerMese.Location = New System.Drawing.Point(343, 77)
        Me.OptPerMese.Name = "OptPerMese"
        Me.OptPerMese.Size = New System.Drawing.Size(201, 22)
        Me.OptPerMese.TabIndex = 741
        Me.OptPerMese.Text = "Report con totali per mese"
        Me.OptPerMese.UseVisualStyleBackColor = True
        '
        'OptQuantita
        '
        Me.OptQuantita.AutoSize = True
        Me.OptQuantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptQuantita.Location = New System.Drawing.Point(48, 40)
        Me.OptQuantita.Name = "OptQuantita"
        Me.OptQuantita.Size = New System.Drawing.Size(126, 17)
        Me.OptQuantita.TabIndex = 742
        Me.OptQuantita.Text = "quantità movimentate"
        Me.OptQuantita.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.AncheAnnoPrec2)
        Me.Panel2.Controls.Add(Me.OptTutto)
        Me.Panel2.Controls.Add(Me.OptImporti)
        Me.Panel2.Controls.Add(Me.OptQuantita)
        Me.Panel2.Controls.Add(Me.AnnoX)
        Me.Panel2.Controls.Add(Me.pConferma2)
        Me.Panel2.Location = New System.Drawing.Point(355, 335)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(315, 173)
        Me.Panel2.TabIndex = 743
        '
        'AncheAnnoPrec2
        '
        Me.AncheAnnoPrec2.BackColor = System.Drawing.Color.Transparent
        Me.AncheAnnoPrec2.Location = New System.Drawing.Point(161, 73)
        Me.AncheAnnoPrec2.Name = "AncheAnnoPrec2"
        Me.AncheAnnoPrec2.Size = New System.Drawing.Size(93, 39)
        Me.AncheAnnoPrec2.TabIndex = 744
        Me.AncheAnnoPrec2.Value = ""
        Me.AncheAnnoPrec2.zAllineaDx = False
        Me.AncheAnnoPrec2.zCaption = "anche anno precedente"
        Me.AncheAnnoPrec2.zColoreBlu = False
        Me.AncheAnnoPrec2.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.AncheAnnoPrec2.zLunLabel = 100
        Me.AncheAnnoPrec2.zMaiuscolo = False
        Me.AncheAnnoPrec2.zMaxDecimali = -1
        Me.AncheAnnoPrec2.zMaxLength = 32767
        Me.AncheAnnoPrec2.zMultiLine = False
        Me.AncheAnnoPrec2.zNomeCampoField = Nothing
        Me.AncheAnnoPrec2.zNumDecimali = 2
        Me.AncheAnnoPrec2.zPriorita = 0
        Me.AncheAnnoPrec2.zRsData = ""
        Me.AncheAnnoPrec2.zTipo = GetType(Boolean)
        Me.AncheAnnoPrec2.zToolTipDescrizione = Nothing
        '
        'OptTutto
        '
        Me.OptTutto.AutoSize = True
        Me.OptTutto.Checked = True
        Me.OptTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutto.Location = New System.Drawing.Point(48, 24)
        Me.OptTutto.Name = "OptTutto"
        Me.OptTutto.Size = New System.Drawing.Size(192, 17)
        Me.OptTutto.TabIndex = 744
        Me.OptTutto.TabStop = True
        Me.OptTutto.Text = "sia quantità che importi movimentati"
        Me.OptTutto.UseVisualStyleBackColor = True
        '
        'OptImporti
        '
        Me.OptImporti.AutoSize = True
        Me.OptImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImporti.Location = New System.Drawing.Point(48, 56)
        Me.OptImporti.Name = "OptImporti"
        Me.OptImporti.Size = New System.Drawing.Size(114, 17)
        Me.OptImporti.TabIndex = 743
        Me.OptImporti.Text = "importi movimentati"
        Me.OptImporti.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pConferma1)
        Me.Panel1.Controls.Add(Me.AncheEstremiScarichi)
        Me.Panel1.Controls.Add(Me.AaData)
        Me.Panel1.Controls.Add(Me.DaData)
        Me.Panel1.Controls.Add(Me.SoloTotali)
        Me.Panel1.Location = New System.Drawing.Point(33, 333)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(275, 175)
        Me.Panel1.TabIndex = 744
        '
        'pConferma1
        '
        Me.pConferma1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConferma1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConferma1.ForeColor = System.Drawing.Color.Blue
        Me.pConferma1.Image = CType(resources.GetObject("pConferma1.Image"), System.Drawing.Image)
        Me.pConferma1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConferma1.Location = New System.Drawing.Point(8, 128)
        Me.pConferma1.Name = "pConferma1"
        Me.pConferma1.Size = New System.Drawing.Size(244, 33)
        Me.pConferma1.TabIndex = 745
        Me.pConferma1.Text = "Conferma (normale)"
        Me.pConferma1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConferma1.UseVisualStyleBackColor = True
        Me.pConferma1.zTipo = BrariZa.Bottone.TipiBottone.Elabora_verde
        Me.pConferma1.zTred = False
        '
        'MovimentiPerProdottoNoCS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 530)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SoloCategoriaMag)
        Me.Controls.Add(Me.pConferma)
        Me.Controls.Add(Me.OptNormale)
        Me.Controls.Add(Me.OptPerMese)
        Me.Controls.Add(Me.SoloCodDest)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.SoloTipoDocX)
        Me.Controls.Add(Me.CS)
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaProdotto)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MovimentiPerProdottoNoCS"
        Me.Text = "Report per prodotto con quantita ed importi movimentati e fatturati"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pConferma As BrariZa.Bottone
    Friend WithEvents SoloCategoriaMag As BrariZa.Rt
    Friend WithEvents AncheEstremiScarichi As BrariZa.iDatiText
    Friend WithEvents SoloTipoDocX As BrariZa.Rt
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents CS As BrariZa.RtCombo
    Friend WithEvents SoloTotali As BrariZa.iDatiText
    Friend WithEvents SoloCodDest As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents TimeoutWebClient1 As GeneralCls.TimeoutWebClient
    Friend WithEvents pConferma2 As BrariZa.Bottone
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents OptNormale As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerMese As System.Windows.Forms.RadioButton
    Friend WithEvents OptQuantita As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OptTutto As System.Windows.Forms.RadioButton
    Friend WithEvents OptImporti As System.Windows.Forms.RadioButton
    Friend WithEvents AncheAnnoPrec2 As BrariZa.iDatiText
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pConferma1 As BrariZa.Bottone
End Class
