<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezioneScadenzePerRigaPN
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
        Me.FrameFiltro = New BrariZa.Frame()
        Me.CFPInte = New BrariZa.RtCombo()
        Me.ContoInte = New BrariZa.Rt()
        Me.GrigliaRigheScad = New BrariZa.GrigliaX()
        Me.GrigliaRighePag = New BrariZa.GrigliaX()
        Me.McTotali1 = New BrariZa.McTotali()
        Me.TotArrot = New BrariZa.McTotali()
        Me.FrameRigaPagamento = New BrariZa.Frame()
        Me.Nomey = New BrariZa.Label(Me.components)
        Me.Descrizioney = New BrariZa.Label(Me.components)
        Me.Importo = New BrariZa.iDatiText()
        Me.ImportoPagato = New BrariZa.iDatiText()
        Me.Saldo = New BrariZa.iDatiText()
        Me.Arrot = New BrariZa.iDatiText()
        Me.nlScadenza = New BrariZa.iDatiText()
        Me.PosiPagamento = New BrariZa.iDatiText()
        Me.ArticoloFattPagata = New BrariZa.iDatiText()
        Me.PConfermaRigaPagamento = New BrariZa.Bottone(Me.components)
        Me.pEliminaRigaPagamento = New BrariZa.Bottone(Me.components)
        Me.POk = New BrariZa.Bottone(Me.components)
        Me.PAnnulla = New BrariZa.Bottone(Me.components)
        Me.FrameFiltro.SuspendLayout()
        Me.FrameRigaPagamento.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameFiltro
        '
        Me.FrameFiltro.Controls.Add(Me.CFPInte)
        Me.FrameFiltro.Controls.Add(Me.ContoInte)
        Me.FrameFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameFiltro.Location = New System.Drawing.Point(12, 8)
        Me.FrameFiltro.Name = "FrameFiltro"
        Me.FrameFiltro.Size = New System.Drawing.Size(900, 42)
        Me.FrameFiltro.TabIndex = 0
        Me.FrameFiltro.zCaption = "Filtro scadenze"
        Me.FrameFiltro.zColore = System.Drawing.Color.Transparent
        Me.FrameFiltro.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameFiltro.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameFiltro.zSpessoreBordo = 1
        Me.FrameFiltro.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameFiltro.zTred = False
        '
        'CFPInte
        '
        Me.CFPInte.BackColor = System.Drawing.Color.Transparent
        Me.CFPInte.Location = New System.Drawing.Point(12, 14)
        Me.CFPInte.Name = "CFPInte"
        Me.CFPInte.Size = New System.Drawing.Size(120, 26)
        Me.CFPInte.TabIndex = 1
        Me.CFPInte.Value = ""
        Me.CFPInte.zAllineaDx = False
        Me.CFPInte.zCaption = "C/F"
        Me.CFPInte.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFPInte.zLunLabel = 40
        Me.CFPInte.zPriorita = 0
        Me.CFPInte.zRecordSource = "select * from CFP Where Tutti=0 and (cod='C' or cod='F')"
        Me.CFPInte.zRsData = ""
        Me.CFPInte.zT1Invisible = True
        '
        'ContoInte
        '
        Me.ContoInte.BackColor = System.Drawing.Color.Transparent
        Me.ContoInte.Location = New System.Drawing.Point(150, 14)
        Me.ContoInte.Name = "ContoInte"
        Me.ContoInte.Size = New System.Drawing.Size(720, 24)
        Me.ContoInte.TabIndex = 2
        Me.ContoInte.Value = ""
        Me.ContoInte.zAllineaDx = False
        Me.ContoInte.zCaption = "Conto"
        Me.ContoInte.zColoreBlu = False
        Me.ContoInte.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ContoInte.zEsceAncheSeNonEsiste = False
        Me.ContoInte.zEventoBinocolo = False
        Me.ContoInte.zINIfile = ""
        Me.ContoInte.zLunCod = 90
        Me.ContoInte.zLunLabel = 50
        Me.ContoInte.zMaiuscolo = True
        Me.ContoInte.zMaxLength = 32767
        Me.ContoInte.zNomeCampoDescr = "Descrizione1"
        Me.ContoInte.zNomeCampoDescr1 = ""
        Me.ContoInte.zNomeCampoField = ""
        Me.ContoInte.zNomeCampoIngresso = "cod"
        Me.ContoInte.zObbligatorio = False
        Me.ContoInte.zOrderBy = "cod"
        Me.ContoInte.zOrdineDescrescente = False
        Me.ContoInte.zPriorita = 0
        Me.ContoInte.zRecordSource = ""
        Me.ContoInte.zRsData = ""
        Me.ContoInte.zSt = Nothing
        Me.ContoInte.zTipo = GetType(String)
        Me.ContoInte.zTitolo = "Ricerca conti"
        Me.ContoInte.zToolTipDescrizione = Nothing
        Me.ContoInte.zTrePt = False
        '
        'GrigliaRigheScad
        '
        Me.GrigliaRigheScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GrigliaRigheScad.Location = New System.Drawing.Point(12, 56)
        Me.GrigliaRigheScad.Name = "GrigliaRigheScad"
        Me.GrigliaRigheScad.Size = New System.Drawing.Size(900, 180)
        Me.GrigliaRigheScad.TabIndex = 3
        Me.GrigliaRigheScad.zAbilitaCerca = True
        Me.GrigliaRigheScad.zAbilitaFiltra = False
        Me.GrigliaRigheScad.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheScad.zAlternateColor = False
        Me.GrigliaRigheScad.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheScad.zCaption = "elenco scadenze selezionabili"
        Me.GrigliaRigheScad.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheScad.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GrigliaRigheScad.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheScad.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheScad.ZOrderBy = Nothing
        Me.GrigliaRigheScad.zOrdineDescrescente = False
        Me.GrigliaRigheScad.ZRecordSource = Nothing
        Me.GrigliaRigheScad.zSelezBluConAspRiga = True
        Me.GrigliaRigheScad.zSpessoreBordo = 1
        Me.GrigliaRigheScad.ZTabTemp = ""
        Me.GrigliaRigheScad.zTred = False
        Me.GrigliaRigheScad.zValoreIniziale = Nothing
        '
        'GrigliaRighePag
        '
        Me.GrigliaRighePag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.GrigliaRighePag.Location = New System.Drawing.Point(12, 242)
        Me.GrigliaRighePag.Name = "GrigliaRighePag"
        Me.GrigliaRighePag.Size = New System.Drawing.Size(900, 130)
        Me.GrigliaRighePag.TabIndex = 4
        Me.GrigliaRighePag.zAbilitaCerca = True
        Me.GrigliaRighePag.zAbilitaFiltra = False
        Me.GrigliaRighePag.zAdattaColonneAlTitolo = False
        Me.GrigliaRighePag.zAlternateColor = False
        Me.GrigliaRighePag.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighePag.zCaption = "scadenze selezionate"
        Me.GrigliaRighePag.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRighePag.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GrigliaRighePag.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRighePag.zNomeCampoIngresso = Nothing
        Me.GrigliaRighePag.ZOrderBy = Nothing
        Me.GrigliaRighePag.zOrdineDescrescente = False
        Me.GrigliaRighePag.ZRecordSource = Nothing
        Me.GrigliaRighePag.zSelezBluConAspRiga = True
        Me.GrigliaRighePag.zSpessoreBordo = 1
        Me.GrigliaRighePag.ZTabTemp = ""
        Me.GrigliaRighePag.zTred = False
        Me.GrigliaRighePag.zValoreIniziale = Nothing
        '
        'McTotali1
        '
        Me.McTotali1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.McTotali1.Location = New System.Drawing.Point(400, 378)
        Me.McTotali1.Name = "McTotali1"
        Me.McTotali1.Size = New System.Drawing.Size(250, 20)
        Me.McTotali1.TabIndex = 5
        Me.McTotali1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.McTotali1.zCaption = "Totale importo pagato"
        Me.McTotali1.zDimensione = BrariZa.Varie.Dimensioni.SuLabel
        Me.McTotali1.ZLarghezza = 0
        Me.McTotali1.zMaschera = "#,###,##0.00"
        Me.McTotali1.zNoBordo = False
        '
        'TotArrot
        '
        Me.TotArrot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotArrot.Location = New System.Drawing.Point(660, 378)
        Me.TotArrot.Name = "TotArrot"
        Me.TotArrot.Size = New System.Drawing.Size(250, 20)
        Me.TotArrot.TabIndex = 6
        Me.TotArrot.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotArrot.zCaption = "Totale Arrotondamento"
        Me.TotArrot.zDimensione = BrariZa.Varie.Dimensioni.SuLabel
        Me.TotArrot.ZLarghezza = 0
        Me.TotArrot.zMaschera = "#,###,##0.00"
        Me.TotArrot.zNoBordo = False
        '
        'FrameRigaPagamento
        '
        Me.FrameRigaPagamento.Controls.Add(Me.Nomey)
        Me.FrameRigaPagamento.Controls.Add(Me.Descrizioney)
        Me.FrameRigaPagamento.Controls.Add(Me.Importo)
        Me.FrameRigaPagamento.Controls.Add(Me.ImportoPagato)
        Me.FrameRigaPagamento.Controls.Add(Me.Saldo)
        Me.FrameRigaPagamento.Controls.Add(Me.Arrot)
        Me.FrameRigaPagamento.Controls.Add(Me.nlScadenza)
        Me.FrameRigaPagamento.Controls.Add(Me.PosiPagamento)
        Me.FrameRigaPagamento.Controls.Add(Me.ArticoloFattPagata)
        Me.FrameRigaPagamento.Controls.Add(Me.PConfermaRigaPagamento)
        Me.FrameRigaPagamento.Controls.Add(Me.pEliminaRigaPagamento)
        Me.FrameRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaPagamento.Location = New System.Drawing.Point(12, 404)
        Me.FrameRigaPagamento.Name = "FrameRigaPagamento"
        Me.FrameRigaPagamento.Size = New System.Drawing.Size(900, 110)
        Me.FrameRigaPagamento.TabIndex = 7
        Me.FrameRigaPagamento.Visible = False
        Me.FrameRigaPagamento.zCaption = "Dati riga"
        Me.FrameRigaPagamento.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaPagamento.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaPagamento.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.FrameRigaPagamento.zSpessoreBordo = 1
        Me.FrameRigaPagamento.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaPagamento.zTred = False
        '
        'Nomey
        '
        Me.Nomey.AutoSize = True
        Me.Nomey.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Nomey.Location = New System.Drawing.Point(8, 18)
        Me.Nomey.Name = "Nomey"
        Me.Nomey.Size = New System.Drawing.Size(52, 17)
        Me.Nomey.TabIndex = 0
        Me.Nomey.Text = ""
        Me.Nomey.zDimensione = BrariZa.Varie.Dimensioni.SuLabel
        '
        'Descrizioney
        '
        Me.Descrizioney.AutoSize = True
        Me.Descrizioney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Descrizioney.Location = New System.Drawing.Point(8, 70)
        Me.Descrizioney.Name = "Descrizioney"
        Me.Descrizioney.Size = New System.Drawing.Size(67, 13)
        Me.Descrizioney.TabIndex = 1
        Me.Descrizioney.Text = ""
        Me.Descrizioney.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Enabled = False
        Me.Importo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Importo.Location = New System.Drawing.Point(8, 38)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(126, 24)
        Me.Importo.TabIndex = 2
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Importo.zLunLabel = 60
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = Nothing
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = ""
        Me.Importo.zTipo = GetType(Decimal)
        Me.Importo.zToolTipDescrizione = Nothing
        '
        'ImportoPagato
        '
        Me.ImportoPagato.BackColor = System.Drawing.Color.Transparent
        Me.ImportoPagato.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoPagato.Location = New System.Drawing.Point(149, 37)
        Me.ImportoPagato.Name = "ImportoPagato"
        Me.ImportoPagato.Size = New System.Drawing.Size(202, 24)
        Me.ImportoPagato.TabIndex = 3
        Me.ImportoPagato.Value = ""
        Me.ImportoPagato.zAllineaDx = False
        Me.ImportoPagato.zCaption = "importo pagato"
        Me.ImportoPagato.zColoreBlu = False
        Me.ImportoPagato.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImportoPagato.zLunLabel = 110
        Me.ImportoPagato.zMaiuscolo = False
        Me.ImportoPagato.zMaxDecimali = -1
        Me.ImportoPagato.zMaxLength = 32767
        Me.ImportoPagato.zMultiLine = False
        Me.ImportoPagato.zNomeCampoField = Nothing
        Me.ImportoPagato.zNumDecimali = 2
        Me.ImportoPagato.zPriorita = 0
        Me.ImportoPagato.zRsData = "TaRighePag"
        Me.ImportoPagato.zTipo = GetType(Decimal)
        Me.ImportoPagato.zToolTipDescrizione = Nothing
        '
        'Saldo
        '
        Me.Saldo.BackColor = System.Drawing.Color.Transparent
        Me.Saldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Saldo.Location = New System.Drawing.Point(355, 29)
        Me.Saldo.Name = "Saldo"
        Me.Saldo.Size = New System.Drawing.Size(84, 39)
        Me.Saldo.TabIndex = 4
        Me.Saldo.Value = ""
        Me.Saldo.zAllineaDx = False
        Me.Saldo.zCaption = "scadenza saldata"
        Me.Saldo.zColoreBlu = False
        Me.Saldo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Saldo.zLunLabel = 120
        Me.Saldo.zMaiuscolo = False
        Me.Saldo.zMaxDecimali = -1
        Me.Saldo.zMaxLength = 32767
        Me.Saldo.zMultiLine = False
        Me.Saldo.zNomeCampoField = Nothing
        Me.Saldo.zNumDecimali = 2
        Me.Saldo.zPriorita = 0
        Me.Saldo.zRsData = "TaRighePag"
        Me.Saldo.zTipo = GetType(Boolean)
        Me.Saldo.zToolTipDescrizione = Nothing
        '
        'Arrot
        '
        Me.Arrot.BackColor = System.Drawing.Color.Transparent
        Me.Arrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Arrot.Location = New System.Drawing.Point(455, 38)
        Me.Arrot.Name = "Arrot"
        Me.Arrot.Size = New System.Drawing.Size(202, 24)
        Me.Arrot.TabIndex = 5
        Me.Arrot.Value = ""
        Me.Arrot.zAllineaDx = False
        Me.Arrot.zCaption = "arrotondamento"
        Me.Arrot.zColoreBlu = False
        Me.Arrot.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Arrot.zLunLabel = 115
        Me.Arrot.zMaiuscolo = False
        Me.Arrot.zMaxDecimali = -1
        Me.Arrot.zMaxLength = 32767
        Me.Arrot.zMultiLine = False
        Me.Arrot.zNomeCampoField = Nothing
        Me.Arrot.zNumDecimali = 2
        Me.Arrot.zPriorita = 0
        Me.Arrot.zRsData = "TaRighePag"
        Me.Arrot.zTipo = GetType(Decimal)
        Me.Arrot.zToolTipDescrizione = Nothing
        '
        'nlScadenza
        '
        Me.nlScadenza.BackColor = System.Drawing.Color.Transparent
        Me.nlScadenza.Enabled = False
        Me.nlScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.nlScadenza.Location = New System.Drawing.Point(850, 64)
        Me.nlScadenza.Name = "nlScadenza"
        Me.nlScadenza.Size = New System.Drawing.Size(30, 20)
        Me.nlScadenza.TabIndex = 6
        Me.nlScadenza.Value = ""
        Me.nlScadenza.Visible = False
        Me.nlScadenza.zAllineaDx = False
        Me.nlScadenza.zCaption = ""
        Me.nlScadenza.zColoreBlu = False
        Me.nlScadenza.zDimensione = BrariZa.Varie.Dimensioni.NoCaption
        Me.nlScadenza.zLunLabel = 0
        Me.nlScadenza.zMaiuscolo = False
        Me.nlScadenza.zMaxDecimali = -1
        Me.nlScadenza.zMaxLength = 32767
        Me.nlScadenza.zMultiLine = False
        Me.nlScadenza.zNomeCampoField = Nothing
        Me.nlScadenza.zNumDecimali = 2
        Me.nlScadenza.zPriorita = 0
        Me.nlScadenza.zRsData = "TaRighePag"
        Me.nlScadenza.zTipo = GetType(Decimal)
        Me.nlScadenza.zToolTipDescrizione = Nothing
        '
        'PosiPagamento
        '
        Me.PosiPagamento.BackColor = System.Drawing.Color.Transparent
        Me.PosiPagamento.Enabled = False
        Me.PosiPagamento.Location = New System.Drawing.Point(850, 82)
        Me.PosiPagamento.Name = "PosiPagamento"
        Me.PosiPagamento.Size = New System.Drawing.Size(30, 20)
        Me.PosiPagamento.TabIndex = 7
        Me.PosiPagamento.Value = ""
        Me.PosiPagamento.Visible = False
        Me.PosiPagamento.zAllineaDx = False
        Me.PosiPagamento.zCaption = "PosiPagScad"
        Me.PosiPagamento.zColoreBlu = False
        Me.PosiPagamento.zDimensione = BrariZa.Varie.Dimensioni.NoCaption
        Me.PosiPagamento.zLunLabel = 0
        Me.PosiPagamento.zMaiuscolo = False
        Me.PosiPagamento.zMaxDecimali = -1
        Me.PosiPagamento.zMaxLength = 32767
        Me.PosiPagamento.zMultiLine = False
        Me.PosiPagamento.zNomeCampoField = "Posi"
        Me.PosiPagamento.zNumDecimali = 0
        Me.PosiPagamento.zPriorita = 0
        Me.PosiPagamento.zRsData = "TaRighePag"
        Me.PosiPagamento.zTipo = GetType(String)
        Me.PosiPagamento.zToolTipDescrizione = Nothing
        '
        'ArticoloFattPagata
        '
        Me.ArticoloFattPagata.BackColor = System.Drawing.Color.Transparent
        Me.ArticoloFattPagata.Enabled = False
        Me.ArticoloFattPagata.Location = New System.Drawing.Point(850, 42)
        Me.ArticoloFattPagata.Name = "ArticoloFattPagata"
        Me.ArticoloFattPagata.Size = New System.Drawing.Size(30, 20)
        Me.ArticoloFattPagata.TabIndex = 8
        Me.ArticoloFattPagata.Value = ""
        Me.ArticoloFattPagata.Visible = False
        Me.ArticoloFattPagata.zAllineaDx = False
        Me.ArticoloFattPagata.zCaption = "ArticoloFattPagata"
        Me.ArticoloFattPagata.zColoreBlu = False
        Me.ArticoloFattPagata.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.ArticoloFattPagata.zLunLabel = 80
        Me.ArticoloFattPagata.zMaiuscolo = False
        Me.ArticoloFattPagata.zMaxDecimali = -1
        Me.ArticoloFattPagata.zMaxLength = 32767
        Me.ArticoloFattPagata.zMultiLine = False
        Me.ArticoloFattPagata.zNomeCampoField = Nothing
        Me.ArticoloFattPagata.zNumDecimali = 2
        Me.ArticoloFattPagata.zPriorita = 0
        Me.ArticoloFattPagata.zRsData = "TaRighePag"
        Me.ArticoloFattPagata.zTipo = GetType(Decimal)
        Me.ArticoloFattPagata.zToolTipDescrizione = Nothing
        '
        'PConfermaRigaPagamento
        '
        Me.PConfermaRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaPagamento.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaPagamento.Location = New System.Drawing.Point(674, 37)
        Me.PConfermaRigaPagamento.Name = "PConfermaRigaPagamento"
        Me.PConfermaRigaPagamento.Size = New System.Drawing.Size(120, 28)
        Me.PConfermaRigaPagamento.TabIndex = 9
        Me.PConfermaRigaPagamento.Text = "Conferma riga"
        Me.PConfermaRigaPagamento.UseVisualStyleBackColor = True
        Me.PConfermaRigaPagamento.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.PConfermaRigaPagamento.zTred = False
        '
        'pEliminaRigaPagamento
        '
        Me.pEliminaRigaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaPagamento.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaPagamento.Location = New System.Drawing.Point(674, 71)
        Me.pEliminaRigaPagamento.Name = "pEliminaRigaPagamento"
        Me.pEliminaRigaPagamento.Size = New System.Drawing.Size(120, 28)
        Me.pEliminaRigaPagamento.TabIndex = 10
        Me.pEliminaRigaPagamento.Text = "Elimina riga"
        Me.pEliminaRigaPagamento.UseVisualStyleBackColor = True
        Me.pEliminaRigaPagamento.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.pEliminaRigaPagamento.zTred = False
        '
        'POk
        '
        Me.POk.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.POk.ForeColor = System.Drawing.Color.Blue
        Me.POk.Location = New System.Drawing.Point(620, 528)
        Me.POk.Name = "POk"
        Me.POk.Size = New System.Drawing.Size(140, 32)
        Me.POk.TabIndex = 8
        Me.POk.Text = "OK - applica"
        Me.POk.UseVisualStyleBackColor = True
        Me.POk.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.POk.zTred = False
        '
        'PAnnulla
        '
        Me.PAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.PAnnulla.ForeColor = System.Drawing.Color.Blue
        Me.PAnnulla.Location = New System.Drawing.Point(772, 528)
        Me.PAnnulla.Name = "PAnnulla"
        Me.PAnnulla.Size = New System.Drawing.Size(140, 32)
        Me.PAnnulla.TabIndex = 9
        Me.PAnnulla.Text = "Annulla"
        Me.PAnnulla.UseVisualStyleBackColor = True
        Me.PAnnulla.zTipo = BrariZa.Bottone.TipiBottone.Esci
        Me.PAnnulla.zTred = False
        '
        'SelezioneScadenzePerRigaPN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 572)
        Me.Controls.Add(Me.PAnnulla)
        Me.Controls.Add(Me.POk)
        Me.Controls.Add(Me.FrameRigaPagamento)
        Me.Controls.Add(Me.TotArrot)
        Me.Controls.Add(Me.McTotali1)
        Me.Controls.Add(Me.GrigliaRighePag)
        Me.Controls.Add(Me.GrigliaRigheScad)
        Me.Controls.Add(Me.FrameFiltro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelezioneScadenzePerRigaPN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione scadenze per riga"
        Me.FrameFiltro.ResumeLayout(False)
        Me.FrameRigaPagamento.ResumeLayout(False)
        Me.FrameRigaPagamento.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrameFiltro As BrariZa.Frame
    Friend WithEvents CFPInte As BrariZa.RtCombo
    Friend WithEvents ContoInte As BrariZa.Rt
    Friend WithEvents GrigliaRigheScad As BrariZa.GrigliaX
    Friend WithEvents GrigliaRighePag As BrariZa.GrigliaX
    Friend WithEvents McTotali1 As BrariZa.McTotali
    Friend WithEvents TotArrot As BrariZa.McTotali
    Friend WithEvents FrameRigaPagamento As BrariZa.Frame
    Friend WithEvents Nomey As BrariZa.Label
    Friend WithEvents Descrizioney As BrariZa.Label
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents ImportoPagato As BrariZa.iDatiText
    Friend WithEvents Saldo As BrariZa.iDatiText
    Friend WithEvents Arrot As BrariZa.iDatiText
    Friend WithEvents nlScadenza As BrariZa.iDatiText
    Friend WithEvents PosiPagamento As BrariZa.iDatiText
    Friend WithEvents ArticoloFattPagata As BrariZa.iDatiText
    Friend WithEvents PConfermaRigaPagamento As BrariZa.Bottone
    Friend WithEvents pEliminaRigaPagamento As BrariZa.Bottone
    Friend WithEvents POk As BrariZa.Bottone
    Friend WithEvents PAnnulla As BrariZa.Bottone
End Class
