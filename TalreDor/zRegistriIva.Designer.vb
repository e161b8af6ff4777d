<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zRegistriIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zRegistriIva))
        Me.Predef = New BrariZa.iDatiText()
        Me.ContoIvaSosp = New BrariZa.Rt()
        Me.DtFatAuto = New BrariZa.iDatiText()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CfpFatture = New BrariZa.RtCombo()
        Me.ContropFatture = New BrariZa.Rt()
        Me.Conto = New BrariZa.Rt()
        Me.CorrispCauGiro = New BrariZa.Rt()
        Me.ContoIva = New BrariZa.Rt()
        Me.CausaleArtRevChargecosto = New BrariZa.Rt()
        Me.NFatAuto = New BrariZa.iDatiText()
        Me.CodIvaFatture = New BrariZa.Rt()
        Me.RivaAutofattureRevCharge = New BrariZa.Rt()
        Me.CorrispRegMensile = New BrariZa.iDatiText()
        Me.CausaleArt = New BrariZa.Rt()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.CausaleArtNVarD = New BrariZa.Rt()
        Me.CausaleArtNVarA = New BrariZa.Rt()
        Me.Tipo = New BrariZa.Rt()
        Me.Fisso = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Frame1 = New BrariZa.Frame()
        Me.PNuovo = New BrariZa.Bottone(Me.components)
        Me.Frame3 = New BrariZa.Frame()
        Me.pDuplica = New BrariZa.Bottone(Me.components)
        Me.PApri = New BrariZa.Bottone(Me.components)
        Me.Rt1 = New BrariZa.Rt()
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.Frame8 = New BrariZa.Frame()
        Me.CausaleGiroCorrisp = New BrariZa.Rt()
        Me.GiroCorrisp = New BrariZa.iDatiText()
        Me.Conto2GiroCorrisp = New BrariZa.Rt()
        Me.Conto1GiroCorrisp = New BrariZa.Rt()
        Me.Frame4 = New BrariZa.Frame()
        Me.Cfp = New BrariZa.RtCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.RifSez = New BrariZa.iDatiText()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Frame6 = New BrariZa.Frame()
        Me.Prefisso = New BrariZa.iDatiText()
        Me.BarraAnno = New BrariZa.iDatiText()
        Me.RiempioDiZeri = New BrariZa.iDatiText()
        Me.Suffisso = New BrariZa.iDatiText()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame9 = New BrariZa.Frame()
        Me.Frame5 = New BrariZa.Frame()
        Me.PswPerForzare = New BrariZa.iDatiText()
        Me.ContoIvaRevCh = New BrariZa.Rt()
        Me.RiservatoRevCharge = New BrariZa.iDatiText()
        Me.Frame10 = New BrariZa.Frame()
        Me.Frame2 = New BrariZa.Frame()
        Me.Frame7 = New BrariZa.Frame()
        Me.Controp74Ter = New BrariZa.Rt()
        Me.Causale74Ter = New BrariZa.Rt()
        Me.SplitPay = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.pStampa = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati2.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.SuspendLayout()
        '
        'Predef
        '
        Me.Predef.BackColor = System.Drawing.Color.Transparent
        Me.Predef.Location = New System.Drawing.Point(741, 24)
        Me.Predef.Name = "Predef"
        Me.Predef.Size = New System.Drawing.Size(90, 23)
        Me.Predef.TabIndex = 104
        Me.Predef.Value = ""
        Me.Predef.zAllineaDx = False
        Me.Predef.zCaption = "Predefinito"
        Me.Predef.zColoreBlu = False
        Me.Predef.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Predef.zLunLabel = 130
        Me.Predef.zMaiuscolo = False
        Me.Predef.zMaxDecimali = -1
        Me.Predef.zMaxLength = 32767
        Me.Predef.zMultiLine = False
        Me.Predef.zNomeCampoField = ""
        Me.Predef.zNumDecimali = 0
        Me.Predef.zPriorita = 0
        Me.Predef.zRsData = "TaInte"
        Me.Predef.zTipo = GetType(Boolean)
        Me.Predef.zToolTipDescrizione = Nothing
        '
        'ContoIvaSosp
        '
        Me.ContoIvaSosp.BackColor = System.Drawing.Color.Transparent
        Me.ContoIvaSosp.Location = New System.Drawing.Point(4, 40)
        Me.ContoIvaSosp.Name = "ContoIvaSosp"
        Me.ContoIvaSosp.Size = New System.Drawing.Size(770, 23)
        Me.ContoIvaSosp.TabIndex = 105
        Me.ContoIvaSosp.Value = ""
        Me.ContoIvaSosp.zAllineaDx = False
        Me.ContoIvaSosp.zCaption = "Conto Iva in sospensione (esigibilità differita)"
        Me.ContoIvaSosp.zColoreBlu = False
        Me.ContoIvaSosp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoIvaSosp.zEsceAncheSeNonEsiste = False
        Me.ContoIvaSosp.zEventoBinocolo = True
        Me.ContoIvaSosp.zINIfile = ""
        Me.ContoIvaSosp.zLunCod = 80
        Me.ContoIvaSosp.zLunLabel = 350
        Me.ContoIvaSosp.zMaiuscolo = True
        Me.ContoIvaSosp.zMaxLength = 32767
        Me.ContoIvaSosp.zNomeCampoDescr = "Descrizione1"
        Me.ContoIvaSosp.zNomeCampoDescr1 = ""
        Me.ContoIvaSosp.zNomeCampoField = ""
        Me.ContoIvaSosp.zNomeCampoIngresso = "cod"
        Me.ContoIvaSosp.zObbligatorio = False
        Me.ContoIvaSosp.zOrderBy = "cod"
        Me.ContoIvaSosp.zOrdineDescrescente = False
        Me.ContoIvaSosp.zPriorita = 0
        Me.ContoIvaSosp.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoIvaSosp.zRsData = "TaInte"
        Me.ContoIvaSosp.zSt = Nothing
        Me.ContoIvaSosp.zTipo = GetType(String)
        Me.ContoIvaSosp.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoIvaSosp.zToolTipDescrizione = Nothing
        Me.ContoIvaSosp.zTrePt = False
        '
        'DtFatAuto
        '
        Me.DtFatAuto.BackColor = System.Drawing.Color.Transparent
        Me.DtFatAuto.Location = New System.Drawing.Point(434, 17)
        Me.DtFatAuto.Name = "DtFatAuto"
        Me.DtFatAuto.Size = New System.Drawing.Size(133, 23)
        Me.DtFatAuto.TabIndex = 104
        Me.DtFatAuto.Value = ""
        Me.DtFatAuto.zAllineaDx = False
        Me.DtFatAuto.zCaption = "Data fattura automatico"
        Me.DtFatAuto.zColoreBlu = False
        Me.DtFatAuto.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.DtFatAuto.zLunLabel = 130
        Me.DtFatAuto.zMaiuscolo = False
        Me.DtFatAuto.zMaxDecimali = -1
        Me.DtFatAuto.zMaxLength = 32767
        Me.DtFatAuto.zMultiLine = False
        Me.DtFatAuto.zNomeCampoField = ""
        Me.DtFatAuto.zNumDecimali = 0
        Me.DtFatAuto.zPriorita = 0
        Me.DtFatAuto.zRsData = "TaInte"
        Me.DtFatAuto.zTipo = GetType(Boolean)
        Me.DtFatAuto.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(142, 32)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "(normalmente solo per registro di tipo 01=vendite)"
        '
        'CfpFatture
        '
        Me.CfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.CfpFatture.Location = New System.Drawing.Point(361, 152)
        Me.CfpFatture.Name = "CfpFatture"
        Me.CfpFatture.Size = New System.Drawing.Size(123, 26)
        Me.CfpFatture.TabIndex = 84
        Me.CfpFatture.Value = ""
        Me.CfpFatture.zAllineaDx = True
        Me.CfpFatture.zCaption = "RtCombo"
        Me.CfpFatture.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CfpFatture.zLunLabel = 99
        Me.CfpFatture.zNomeCampoField = ""
        Me.CfpFatture.zPriorita = 1
        Me.CfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpFatture.zRsData = "TaInte"
        Me.CfpFatture.zT1Invisible = True
        '
        'ContropFatture
        '
        Me.ContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.ContropFatture.Location = New System.Drawing.Point(367, 173)
        Me.ContropFatture.Name = "ContropFatture"
        Me.ContropFatture.Size = New System.Drawing.Size(488, 23)
        Me.ContropFatture.TabIndex = 83
        Me.ContropFatture.Value = ""
        Me.ContropFatture.zAllineaDx = False
        Me.ContropFatture.zCaption = ""
        Me.ContropFatture.zColoreBlu = False
        Me.ContropFatture.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContropFatture.zEsceAncheSeNonEsiste = False
        Me.ContropFatture.zEventoBinocolo = False
        Me.ContropFatture.zINIfile = ""
        Me.ContropFatture.zLunCod = 80
        Me.ContropFatture.zLunLabel = 0
        Me.ContropFatture.zMaiuscolo = True
        Me.ContropFatture.zMaxLength = 32767
        Me.ContropFatture.zNomeCampoDescr = "Descrizione1"
        Me.ContropFatture.zNomeCampoDescr1 = ""
        Me.ContropFatture.zNomeCampoField = ""
        Me.ContropFatture.zNomeCampoIngresso = "cod"
        Me.ContropFatture.zObbligatorio = False
        Me.ContropFatture.zOrderBy = "cod"
        Me.ContropFatture.zOrdineDescrescente = False
        Me.ContropFatture.zPriorita = 0
        Me.ContropFatture.zRecordSource = ""
        Me.ContropFatture.zRsData = "TaInte"
        Me.ContropFatture.zSt = Nothing
        Me.ContropFatture.zTipo = GetType(String)
        Me.ContropFatture.zTitolo = ""
        Me.ContropFatture.zToolTipDescrizione = Nothing
        Me.ContropFatture.zTrePt = False
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(367, 105)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(488, 23)
        Me.Conto.TabIndex = 75
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = ""
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = "Select * from "
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = ""
        Me.Conto.zToolTipDescrizione = Nothing
        Me.Conto.zTrePt = False
        '
        'CorrispCauGiro
        '
        Me.CorrispCauGiro.BackColor = System.Drawing.Color.Transparent
        Me.CorrispCauGiro.Location = New System.Drawing.Point(6, 9)
        Me.CorrispCauGiro.Name = "CorrispCauGiro"
        Me.CorrispCauGiro.Size = New System.Drawing.Size(770, 28)
        Me.CorrispCauGiro.TabIndex = 90
        Me.CorrispCauGiro.Value = ""
        Me.CorrispCauGiro.zAllineaDx = False
        Me.CorrispCauGiro.zCaption = "causale giroconto scorporo iva corrispettivi"
        Me.CorrispCauGiro.zColoreBlu = False
        Me.CorrispCauGiro.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CorrispCauGiro.zEsceAncheSeNonEsiste = False
        Me.CorrispCauGiro.zEventoBinocolo = False
        Me.CorrispCauGiro.zINIfile = ""
        Me.CorrispCauGiro.zLunCod = 80
        Me.CorrispCauGiro.zLunLabel = 350
        Me.CorrispCauGiro.zMaiuscolo = True
        Me.CorrispCauGiro.zMaxLength = 32767
        Me.CorrispCauGiro.zNomeCampoDescr = "Descrizione"
        Me.CorrispCauGiro.zNomeCampoDescr1 = ""
        Me.CorrispCauGiro.zNomeCampoField = ""
        Me.CorrispCauGiro.zNomeCampoIngresso = "Cod"
        Me.CorrispCauGiro.zObbligatorio = False
        Me.CorrispCauGiro.zOrderBy = "Cod"
        Me.CorrispCauGiro.zOrdineDescrescente = False
        Me.CorrispCauGiro.zPriorita = 0
        Me.CorrispCauGiro.zRecordSource = "select * from zcausaliArt"
        Me.CorrispCauGiro.zRsData = "TaInte"
        Me.CorrispCauGiro.zSt = Nothing
        Me.CorrispCauGiro.zTipo = GetType(String)
        Me.CorrispCauGiro.zTitolo = "Ricerca Causali Contabili"
        Me.CorrispCauGiro.zToolTipDescrizione = Nothing
        Me.CorrispCauGiro.zTrePt = False
        '
        'ContoIva
        '
        Me.ContoIva.BackColor = System.Drawing.Color.Transparent
        Me.ContoIva.Location = New System.Drawing.Point(4, 16)
        Me.ContoIva.Name = "ContoIva"
        Me.ContoIva.Size = New System.Drawing.Size(771, 23)
        Me.ContoIva.TabIndex = 89
        Me.ContoIva.Value = ""
        Me.ContoIva.zAllineaDx = False
        Me.ContoIva.zCaption = "Conto Iva a debito/credito"
        Me.ContoIva.zColoreBlu = False
        Me.ContoIva.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoIva.zEsceAncheSeNonEsiste = False
        Me.ContoIva.zEventoBinocolo = True
        Me.ContoIva.zINIfile = ""
        Me.ContoIva.zLunCod = 80
        Me.ContoIva.zLunLabel = 350
        Me.ContoIva.zMaiuscolo = True
        Me.ContoIva.zMaxLength = 32767
        Me.ContoIva.zNomeCampoDescr = "Descrizione1"
        Me.ContoIva.zNomeCampoDescr1 = ""
        Me.ContoIva.zNomeCampoField = ""
        Me.ContoIva.zNomeCampoIngresso = "cod"
        Me.ContoIva.zObbligatorio = False
        Me.ContoIva.zOrderBy = "cod"
        Me.ContoIva.zOrdineDescrescente = False
        Me.ContoIva.zPriorita = 0
        Me.ContoIva.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoIva.zRsData = "TaInte"
        Me.ContoIva.zSt = Nothing
        Me.ContoIva.zTipo = GetType(String)
        Me.ContoIva.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoIva.zToolTipDescrizione = Nothing
        Me.ContoIva.zTrePt = False
        '
        'CausaleArtRevChargecosto
        '
        Me.CausaleArtRevChargecosto.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtRevChargecosto.Location = New System.Drawing.Point(2, 36)
        Me.CausaleArtRevChargecosto.Name = "CausaleArtRevChargecosto"
        Me.CausaleArtRevChargecosto.Size = New System.Drawing.Size(774, 23)
        Me.CausaleArtRevChargecosto.TabIndex = 88
        Me.CausaleArtRevChargecosto.Value = ""
        Me.CausaleArtRevChargecosto.zAllineaDx = False
        Me.CausaleArtRevChargecosto.zCaption = "Causale per registrazione automatica 'costo a fornitore'"
        Me.CausaleArtRevChargecosto.zColoreBlu = False
        Me.CausaleArtRevChargecosto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleArtRevChargecosto.zEsceAncheSeNonEsiste = False
        Me.CausaleArtRevChargecosto.zEventoBinocolo = False
        Me.CausaleArtRevChargecosto.zINIfile = ""
        Me.CausaleArtRevChargecosto.zLunCod = 80
        Me.CausaleArtRevChargecosto.zLunLabel = 450
        Me.CausaleArtRevChargecosto.zMaiuscolo = True
        Me.CausaleArtRevChargecosto.zMaxLength = 32767
        Me.CausaleArtRevChargecosto.zNomeCampoDescr = "Descrizione"
        Me.CausaleArtRevChargecosto.zNomeCampoDescr1 = ""
        Me.CausaleArtRevChargecosto.zNomeCampoField = ""
        Me.CausaleArtRevChargecosto.zNomeCampoIngresso = "Cod"
        Me.CausaleArtRevChargecosto.zObbligatorio = False
        Me.CausaleArtRevChargecosto.zOrderBy = "Cod"
        Me.CausaleArtRevChargecosto.zOrdineDescrescente = False
        Me.CausaleArtRevChargecosto.zPriorita = 0
        Me.CausaleArtRevChargecosto.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArtRevChargecosto.zRsData = "TaInte"
        Me.CausaleArtRevChargecosto.zSt = Nothing
        Me.CausaleArtRevChargecosto.zTipo = GetType(String)
        Me.CausaleArtRevChargecosto.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleArtRevChargecosto.zToolTipDescrizione = Nothing
        Me.CausaleArtRevChargecosto.zTrePt = False
        '
        'NFatAuto
        '
        Me.NFatAuto.BackColor = System.Drawing.Color.Transparent
        Me.NFatAuto.Location = New System.Drawing.Point(13, 13)
        Me.NFatAuto.Name = "NFatAuto"
        Me.NFatAuto.Size = New System.Drawing.Size(139, 23)
        Me.NFatAuto.TabIndex = 86
        Me.NFatAuto.Value = ""
        Me.NFatAuto.zAllineaDx = False
        Me.NFatAuto.zCaption = "N.fattura automatico"
        Me.NFatAuto.zColoreBlu = False
        Me.NFatAuto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.NFatAuto.zLunLabel = 130
        Me.NFatAuto.zMaiuscolo = False
        Me.NFatAuto.zMaxDecimali = -1
        Me.NFatAuto.zMaxLength = 32767
        Me.NFatAuto.zMultiLine = False
        Me.NFatAuto.zNomeCampoField = ""
        Me.NFatAuto.zNumDecimali = 0
        Me.NFatAuto.zPriorita = 0
        Me.NFatAuto.zRsData = "TaInte"
        Me.NFatAuto.zTipo = GetType(Boolean)
        Me.NFatAuto.zToolTipDescrizione = Nothing
        '
        'CodIvaFatture
        '
        Me.CodIvaFatture.BackColor = System.Drawing.Color.Transparent
        Me.CodIvaFatture.Location = New System.Drawing.Point(6, 18)
        Me.CodIvaFatture.Name = "CodIvaFatture"
        Me.CodIvaFatture.Size = New System.Drawing.Size(872, 37)
        Me.CodIvaFatture.TabIndex = 85
        Me.CodIvaFatture.Value = ""
        Me.CodIvaFatture.zAllineaDx = False
        Me.CodIvaFatture.zCaption = "Codice iva (se si lascia in bianco viene utilizzato il codice iva predefinito)"
        Me.CodIvaFatture.zColoreBlu = False
        Me.CodIvaFatture.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CodIvaFatture.zEsceAncheSeNonEsiste = False
        Me.CodIvaFatture.zEventoBinocolo = False
        Me.CodIvaFatture.zINIfile = ""
        Me.CodIvaFatture.zLunCod = 80
        Me.CodIvaFatture.zLunLabel = 360
        Me.CodIvaFatture.zMaiuscolo = True
        Me.CodIvaFatture.zMaxLength = 32767
        Me.CodIvaFatture.zNomeCampoDescr = "Descrizione"
        Me.CodIvaFatture.zNomeCampoDescr1 = ""
        Me.CodIvaFatture.zNomeCampoField = ""
        Me.CodIvaFatture.zNomeCampoIngresso = "Cod"
        Me.CodIvaFatture.zObbligatorio = False
        Me.CodIvaFatture.zOrderBy = "Cod"
        Me.CodIvaFatture.zOrdineDescrescente = False
        Me.CodIvaFatture.zPriorita = 0
        Me.CodIvaFatture.zRecordSource = "select * from zcodiciiva"
        Me.CodIvaFatture.zRsData = "TaInte"
        Me.CodIvaFatture.zSt = Nothing
        Me.CodIvaFatture.zTipo = GetType(String)
        Me.CodIvaFatture.zTitolo = ""
        Me.CodIvaFatture.zToolTipDescrizione = Nothing
        Me.CodIvaFatture.zTrePt = False
        '
        'RivaAutofattureRevCharge
        '
        Me.RivaAutofattureRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.RivaAutofattureRevCharge.Location = New System.Drawing.Point(2, 12)
        Me.RivaAutofattureRevCharge.Name = "RivaAutofattureRevCharge"
        Me.RivaAutofattureRevCharge.Size = New System.Drawing.Size(776, 23)
        Me.RivaAutofattureRevCharge.TabIndex = 82
        Me.RivaAutofattureRevCharge.Value = ""
        Me.RivaAutofattureRevCharge.zAllineaDx = False
        Me.RivaAutofattureRevCharge.zCaption = "Registro iva autofatture reverse charge (tipo 04)"
        Me.RivaAutofattureRevCharge.zColoreBlu = False
        Me.RivaAutofattureRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.RivaAutofattureRevCharge.zEsceAncheSeNonEsiste = False
        Me.RivaAutofattureRevCharge.zEventoBinocolo = False
        Me.RivaAutofattureRevCharge.zINIfile = ""
        Me.RivaAutofattureRevCharge.zLunCod = 80
        Me.RivaAutofattureRevCharge.zLunLabel = 450
        Me.RivaAutofattureRevCharge.zMaiuscolo = True
        Me.RivaAutofattureRevCharge.zMaxLength = 32767
        Me.RivaAutofattureRevCharge.zNomeCampoDescr = "Descrizione"
        Me.RivaAutofattureRevCharge.zNomeCampoDescr1 = ""
        Me.RivaAutofattureRevCharge.zNomeCampoField = ""
        Me.RivaAutofattureRevCharge.zNomeCampoIngresso = "Cod"
        Me.RivaAutofattureRevCharge.zObbligatorio = False
        Me.RivaAutofattureRevCharge.zOrderBy = "Cod"
        Me.RivaAutofattureRevCharge.zOrdineDescrescente = False
        Me.RivaAutofattureRevCharge.zPriorita = 0
        Me.RivaAutofattureRevCharge.zRecordSource = "select * from registriiva where tipo='04'"
        Me.RivaAutofattureRevCharge.zRsData = "TaInte"
        Me.RivaAutofattureRevCharge.zSt = Nothing
        Me.RivaAutofattureRevCharge.zTipo = GetType(String)
        Me.RivaAutofattureRevCharge.zTitolo = ""
        Me.RivaAutofattureRevCharge.zToolTipDescrizione = Nothing
        Me.RivaAutofattureRevCharge.zTrePt = False
        '
        'CorrispRegMensile
        '
        Me.CorrispRegMensile.AllowDrop = True
        Me.CorrispRegMensile.BackColor = System.Drawing.Color.Transparent
        Me.CorrispRegMensile.Enabled = False
        Me.CorrispRegMensile.Location = New System.Drawing.Point(737, 11)
        Me.CorrispRegMensile.Name = "CorrispRegMensile"
        Me.CorrispRegMensile.Size = New System.Drawing.Size(174, 23)
        Me.CorrispRegMensile.TabIndex = 73
        Me.CorrispRegMensile.Value = ""
        Me.CorrispRegMensile.Visible = False
        Me.CorrispRegMensile.zAllineaDx = False
        Me.CorrispRegMensile.zCaption = "Registrazione mensile corrispettivi"
        Me.CorrispRegMensile.zColoreBlu = False
        Me.CorrispRegMensile.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.CorrispRegMensile.zLunLabel = 130
        Me.CorrispRegMensile.zMaiuscolo = False
        Me.CorrispRegMensile.zMaxDecimali = -1
        Me.CorrispRegMensile.zMaxLength = 32767
        Me.CorrispRegMensile.zMultiLine = False
        Me.CorrispRegMensile.zNomeCampoField = Nothing
        Me.CorrispRegMensile.zNumDecimali = 0
        Me.CorrispRegMensile.zPriorita = 0
        Me.CorrispRegMensile.zRsData = "TaInte"
        Me.CorrispRegMensile.zTipo = GetType(Boolean)
        Me.CorrispRegMensile.zToolTipDescrizione = Nothing
        '
        'CausaleArt
        '
        Me.CausaleArt.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArt.Location = New System.Drawing.Point(5, 13)
        Me.CausaleArt.Name = "CausaleArt"
        Me.CausaleArt.Size = New System.Drawing.Size(768, 23)
        Me.CausaleArt.TabIndex = 69
        Me.CausaleArt.Value = ""
        Me.CausaleArt.zAllineaDx = False
        Me.CausaleArt.zCaption = "Causale contabile"
        Me.CausaleArt.zColoreBlu = False
        Me.CausaleArt.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleArt.zEsceAncheSeNonEsiste = False
        Me.CausaleArt.zEventoBinocolo = False
        Me.CausaleArt.zINIfile = ""
        Me.CausaleArt.zLunCod = 80
        Me.CausaleArt.zLunLabel = 450
        Me.CausaleArt.zMaiuscolo = True
        Me.CausaleArt.zMaxLength = 32767
        Me.CausaleArt.zNomeCampoDescr = "Descrizione"
        Me.CausaleArt.zNomeCampoDescr1 = ""
        Me.CausaleArt.zNomeCampoField = ""
        Me.CausaleArt.zNomeCampoIngresso = "Cod"
        Me.CausaleArt.zObbligatorio = False
        Me.CausaleArt.zOrderBy = "Cod"
        Me.CausaleArt.zOrdineDescrescente = False
        Me.CausaleArt.zPriorita = 0
        Me.CausaleArt.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArt.zRsData = "TaInte"
        Me.CausaleArt.zSt = Nothing
        Me.CausaleArt.zTipo = GetType(String)
        Me.CausaleArt.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleArt.zToolTipDescrizione = Nothing
        Me.CausaleArt.zTrePt = False
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(12, 3)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(497, 24)
        Me.Descrizione.TabIndex = 66
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Descrizione.zLunLabel = 90
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = False
        Me.Descrizione.zNomeCampoField = ""
        Me.Descrizione.zNumDecimali = 0
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        Me.Descrizione.zToolTipDescrizione = Nothing
        '
        'CausaleArtNVarD
        '
        Me.CausaleArtNVarD.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtNVarD.Location = New System.Drawing.Point(5, 37)
        Me.CausaleArtNVarD.Name = "CausaleArtNVarD"
        Me.CausaleArtNVarD.Size = New System.Drawing.Size(768, 23)
        Me.CausaleArtNVarD.TabIndex = 81
        Me.CausaleArtNVarD.Value = ""
        Me.CausaleArtNVarD.zAllineaDx = False
        Me.CausaleArtNVarD.zCaption = "Causale per note di variazione in diminuzione (note di credito)"
        Me.CausaleArtNVarD.zColoreBlu = False
        Me.CausaleArtNVarD.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleArtNVarD.zEsceAncheSeNonEsiste = False
        Me.CausaleArtNVarD.zEventoBinocolo = False
        Me.CausaleArtNVarD.zINIfile = ""
        Me.CausaleArtNVarD.zLunCod = 80
        Me.CausaleArtNVarD.zLunLabel = 450
        Me.CausaleArtNVarD.zMaiuscolo = True
        Me.CausaleArtNVarD.zMaxLength = 32767
        Me.CausaleArtNVarD.zNomeCampoDescr = "Descrizione"
        Me.CausaleArtNVarD.zNomeCampoDescr1 = ""
        Me.CausaleArtNVarD.zNomeCampoField = ""
        Me.CausaleArtNVarD.zNomeCampoIngresso = "Cod"
        Me.CausaleArtNVarD.zObbligatorio = False
        Me.CausaleArtNVarD.zOrderBy = "Cod"
        Me.CausaleArtNVarD.zOrdineDescrescente = False
        Me.CausaleArtNVarD.zPriorita = 0
        Me.CausaleArtNVarD.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArtNVarD.zRsData = "tainte"
        Me.CausaleArtNVarD.zSt = Nothing
        Me.CausaleArtNVarD.zTipo = GetType(String)
        Me.CausaleArtNVarD.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleArtNVarD.zToolTipDescrizione = Nothing
        Me.CausaleArtNVarD.zTrePt = False
        '
        'CausaleArtNVarA
        '
        Me.CausaleArtNVarA.BackColor = System.Drawing.Color.Transparent
        Me.CausaleArtNVarA.Location = New System.Drawing.Point(5, 61)
        Me.CausaleArtNVarA.Name = "CausaleArtNVarA"
        Me.CausaleArtNVarA.Size = New System.Drawing.Size(768, 23)
        Me.CausaleArtNVarA.TabIndex = 103
        Me.CausaleArtNVarA.Value = ""
        Me.CausaleArtNVarA.zAllineaDx = False
        Me.CausaleArtNVarA.zCaption = "Causale contabile per note di variazione in aumento"
        Me.CausaleArtNVarA.zColoreBlu = False
        Me.CausaleArtNVarA.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleArtNVarA.zEsceAncheSeNonEsiste = False
        Me.CausaleArtNVarA.zEventoBinocolo = False
        Me.CausaleArtNVarA.zINIfile = ""
        Me.CausaleArtNVarA.zLunCod = 80
        Me.CausaleArtNVarA.zLunLabel = 450
        Me.CausaleArtNVarA.zMaiuscolo = True
        Me.CausaleArtNVarA.zMaxLength = 32767
        Me.CausaleArtNVarA.zNomeCampoDescr = "Descrizione"
        Me.CausaleArtNVarA.zNomeCampoDescr1 = ""
        Me.CausaleArtNVarA.zNomeCampoField = ""
        Me.CausaleArtNVarA.zNomeCampoIngresso = "Cod"
        Me.CausaleArtNVarA.zObbligatorio = False
        Me.CausaleArtNVarA.zOrderBy = "Cod"
        Me.CausaleArtNVarA.zOrdineDescrescente = False
        Me.CausaleArtNVarA.zPriorita = 0
        Me.CausaleArtNVarA.zRecordSource = "select * from zcausaliArt"
        Me.CausaleArtNVarA.zRsData = "tainte"
        Me.CausaleArtNVarA.zSt = Nothing
        Me.CausaleArtNVarA.zTipo = GetType(String)
        Me.CausaleArtNVarA.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleArtNVarA.zToolTipDescrizione = Nothing
        Me.CausaleArtNVarA.zTrePt = False
        '
        'Tipo
        '
        Me.Tipo.BackColor = System.Drawing.Color.Transparent
        Me.Tipo.Location = New System.Drawing.Point(156, 53)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(580, 23)
        Me.Tipo.TabIndex = 80
        Me.Tipo.Value = ""
        Me.Tipo.zAllineaDx = False
        Me.Tipo.zCaption = "Tipo"
        Me.Tipo.zColoreBlu = False
        Me.Tipo.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Tipo.zEsceAncheSeNonEsiste = False
        Me.Tipo.zEventoBinocolo = False
        Me.Tipo.zINIfile = ""
        Me.Tipo.zLunCod = 40
        Me.Tipo.zLunLabel = 35
        Me.Tipo.zMaiuscolo = True
        Me.Tipo.zMaxLength = 32767
        Me.Tipo.zNomeCampoDescr = "descrizione"
        Me.Tipo.zNomeCampoDescr1 = ""
        Me.Tipo.zNomeCampoField = ""
        Me.Tipo.zNomeCampoIngresso = "cod"
        Me.Tipo.zObbligatorio = False
        Me.Tipo.zOrderBy = "cod"
        Me.Tipo.zOrdineDescrescente = False
        Me.Tipo.zPriorita = 0
        Me.Tipo.zRecordSource = "Select * from TipiRegistriIva"
        Me.Tipo.zRsData = "TaInte"
        Me.Tipo.zSt = Nothing
        Me.Tipo.zTipo = GetType(String)
        Me.Tipo.zTitolo = ""
        Me.Tipo.zToolTipDescrizione = Nothing
        Me.Tipo.zTrePt = False
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(843, 24)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(52, 20)
        Me.Fisso.TabIndex = 67
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        Me.Fisso.zToolTipDescrizione = Nothing
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(17, 53)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(133, 24)
        Me.Cod.TabIndex = 65
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Codice"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Cod.zLunLabel = 90
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        Me.Cod.zToolTipDescrizione = Nothing
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(24, 112)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(503, 56)
        Me.Frame1.TabIndex = 23
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(15, 16)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 2
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.pDuplica)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(24, 185)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 70)
        Me.Frame3.TabIndex = 22
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'pDuplica
        '
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pDuplica.ForeColor = System.Drawing.Color.Black
        Me.pDuplica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pDuplica.Location = New System.Drawing.Point(320, 39)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(152, 23)
        Me.pDuplica.TabIndex = 62
        Me.pDuplica.Text = "Duplicazione registro iva"
        Me.pDuplica.UseVisualStyleBackColor = True
        Me.pDuplica.zTipo = BrariZa.Bottone.TipiBottone.Duplica
        Me.pDuplica.zTred = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 34)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 21
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
        Me.PApri.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 4)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(472, 23)
        Me.Rt1.TabIndex = 0
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 50
        Me.Rt1.zLunLabel = 50
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(949, 670)
        Me.TabControl1.TabIndex = 4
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
        Me.TabInserimentoDati.Size = New System.Drawing.Size(945, 647)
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
        Me.PElimina.Location = New System.Drawing.Point(840, 612)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 4
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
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
        Me.PConferma.Location = New System.Drawing.Point(715, 611)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 3
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(6, 4)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(936, 622)
        Me.TabControlInserimentoDati.TabIndex = 0
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati2
        '
        Me.TabDati2.Controls.Add(Me.Frame8)
        Me.TabDati2.Controls.Add(Me.Frame4)
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(932, 599)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "altri dati"
        Me.TabDati2.zVisible = True
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.CausaleGiroCorrisp)
        Me.Frame8.Controls.Add(Me.GiroCorrisp)
        Me.Frame8.Controls.Add(Me.Conto2GiroCorrisp)
        Me.Frame8.Controls.Add(Me.Conto1GiroCorrisp)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.Location = New System.Drawing.Point(15, 323)
        Me.Frame8.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(894, 129)
        Me.Frame8.TabIndex = 119
        Me.Frame8.zCaption = "dati solo per corrispettivi (tipi registro 02,07 e 09)"
        Me.Frame8.zColore = System.Drawing.Color.Transparent
        Me.Frame8.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame8.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.zSpessoreBordo = 1
        Me.Frame8.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame8.zTred = False
        '
        'CausaleGiroCorrisp
        '
        Me.CausaleGiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.CausaleGiroCorrisp.Location = New System.Drawing.Point(15, 42)
        Me.CausaleGiroCorrisp.Name = "CausaleGiroCorrisp"
        Me.CausaleGiroCorrisp.Size = New System.Drawing.Size(647, 23)
        Me.CausaleGiroCorrisp.TabIndex = 111
        Me.CausaleGiroCorrisp.Value = ""
        Me.CausaleGiroCorrisp.zAllineaDx = False
        Me.CausaleGiroCorrisp.zCaption = "Causale contabile"
        Me.CausaleGiroCorrisp.zColoreBlu = False
        Me.CausaleGiroCorrisp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleGiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.CausaleGiroCorrisp.zEventoBinocolo = False
        Me.CausaleGiroCorrisp.zINIfile = ""
        Me.CausaleGiroCorrisp.zLunCod = 80
        Me.CausaleGiroCorrisp.zLunLabel = 200
        Me.CausaleGiroCorrisp.zMaiuscolo = True
        Me.CausaleGiroCorrisp.zMaxLength = 32767
        Me.CausaleGiroCorrisp.zNomeCampoDescr = "Descrizione"
        Me.CausaleGiroCorrisp.zNomeCampoDescr1 = ""
        Me.CausaleGiroCorrisp.zNomeCampoField = ""
        Me.CausaleGiroCorrisp.zNomeCampoIngresso = "Cod"
        Me.CausaleGiroCorrisp.zObbligatorio = False
        Me.CausaleGiroCorrisp.zOrderBy = "Cod"
        Me.CausaleGiroCorrisp.zOrdineDescrescente = False
        Me.CausaleGiroCorrisp.zPriorita = 0
        Me.CausaleGiroCorrisp.zRecordSource = "select * from zcausaliArt"
        Me.CausaleGiroCorrisp.zRsData = "TaInte"
        Me.CausaleGiroCorrisp.zSt = Nothing
        Me.CausaleGiroCorrisp.zTipo = GetType(String)
        Me.CausaleGiroCorrisp.zTitolo = "Ricerca Causali Contabili"
        Me.CausaleGiroCorrisp.zToolTipDescrizione = Nothing
        Me.CausaleGiroCorrisp.zTrePt = False
        '
        'GiroCorrisp
        '
        Me.GiroCorrisp.AllowDrop = True
        Me.GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.GiroCorrisp.Location = New System.Drawing.Point(15, 17)
        Me.GiroCorrisp.Name = "GiroCorrisp"
        Me.GiroCorrisp.Size = New System.Drawing.Size(258, 23)
        Me.GiroCorrisp.TabIndex = 108
        Me.GiroCorrisp.Value = ""
        Me.GiroCorrisp.zAllineaDx = False
        Me.GiroCorrisp.zCaption = "Giroconto contanti/mezzi elettronici"
        Me.GiroCorrisp.zColoreBlu = False
        Me.GiroCorrisp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.GiroCorrisp.zLunLabel = 130
        Me.GiroCorrisp.zMaiuscolo = False
        Me.GiroCorrisp.zMaxDecimali = -1
        Me.GiroCorrisp.zMaxLength = 32767
        Me.GiroCorrisp.zMultiLine = False
        Me.GiroCorrisp.zNomeCampoField = Nothing
        Me.GiroCorrisp.zNumDecimali = 0
        Me.GiroCorrisp.zPriorita = 0
        Me.GiroCorrisp.zRsData = "TaInte"
        Me.GiroCorrisp.zTipo = GetType(Boolean)
        Me.GiroCorrisp.zToolTipDescrizione = Nothing
        '
        'Conto2GiroCorrisp
        '
        Me.Conto2GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Conto2GiroCorrisp.Location = New System.Drawing.Point(15, 97)
        Me.Conto2GiroCorrisp.Name = "Conto2GiroCorrisp"
        Me.Conto2GiroCorrisp.Size = New System.Drawing.Size(639, 23)
        Me.Conto2GiroCorrisp.TabIndex = 110
        Me.Conto2GiroCorrisp.Value = ""
        Me.Conto2GiroCorrisp.zAllineaDx = False
        Me.Conto2GiroCorrisp.zCaption = "Conto2 (incassi elettronici)"
        Me.Conto2GiroCorrisp.zColoreBlu = False
        Me.Conto2GiroCorrisp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Conto2GiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.Conto2GiroCorrisp.zEventoBinocolo = True
        Me.Conto2GiroCorrisp.zINIfile = ""
        Me.Conto2GiroCorrisp.zLunCod = 80
        Me.Conto2GiroCorrisp.zLunLabel = 200
        Me.Conto2GiroCorrisp.zMaiuscolo = True
        Me.Conto2GiroCorrisp.zMaxLength = 32767
        Me.Conto2GiroCorrisp.zNomeCampoDescr = "Descrizione1"
        Me.Conto2GiroCorrisp.zNomeCampoDescr1 = ""
        Me.Conto2GiroCorrisp.zNomeCampoField = ""
        Me.Conto2GiroCorrisp.zNomeCampoIngresso = "cod"
        Me.Conto2GiroCorrisp.zObbligatorio = False
        Me.Conto2GiroCorrisp.zOrderBy = "cod"
        Me.Conto2GiroCorrisp.zOrdineDescrescente = False
        Me.Conto2GiroCorrisp.zPriorita = 0
        Me.Conto2GiroCorrisp.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Conto2GiroCorrisp.zRsData = "TaInte"
        Me.Conto2GiroCorrisp.zSt = Nothing
        Me.Conto2GiroCorrisp.zTipo = GetType(String)
        Me.Conto2GiroCorrisp.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto2GiroCorrisp.zToolTipDescrizione = Nothing
        Me.Conto2GiroCorrisp.zTrePt = False
        '
        'Conto1GiroCorrisp
        '
        Me.Conto1GiroCorrisp.BackColor = System.Drawing.Color.Transparent
        Me.Conto1GiroCorrisp.Location = New System.Drawing.Point(15, 71)
        Me.Conto1GiroCorrisp.Name = "Conto1GiroCorrisp"
        Me.Conto1GiroCorrisp.Size = New System.Drawing.Size(639, 23)
        Me.Conto1GiroCorrisp.TabIndex = 109
        Me.Conto1GiroCorrisp.Value = ""
        Me.Conto1GiroCorrisp.zAllineaDx = False
        Me.Conto1GiroCorrisp.zCaption = "Conto1 (cassa contanti)"
        Me.Conto1GiroCorrisp.zColoreBlu = False
        Me.Conto1GiroCorrisp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Conto1GiroCorrisp.zEsceAncheSeNonEsiste = False
        Me.Conto1GiroCorrisp.zEventoBinocolo = True
        Me.Conto1GiroCorrisp.zINIfile = ""
        Me.Conto1GiroCorrisp.zLunCod = 80
        Me.Conto1GiroCorrisp.zLunLabel = 200
        Me.Conto1GiroCorrisp.zMaiuscolo = True
        Me.Conto1GiroCorrisp.zMaxLength = 32767
        Me.Conto1GiroCorrisp.zNomeCampoDescr = "Descrizione1"
        Me.Conto1GiroCorrisp.zNomeCampoDescr1 = ""
        Me.Conto1GiroCorrisp.zNomeCampoField = ""
        Me.Conto1GiroCorrisp.zNomeCampoIngresso = "cod"
        Me.Conto1GiroCorrisp.zObbligatorio = False
        Me.Conto1GiroCorrisp.zOrderBy = "cod"
        Me.Conto1GiroCorrisp.zOrdineDescrescente = False
        Me.Conto1GiroCorrisp.zPriorita = 0
        Me.Conto1GiroCorrisp.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Conto1GiroCorrisp.zRsData = "TaInte"
        Me.Conto1GiroCorrisp.zSt = Nothing
        Me.Conto1GiroCorrisp.zTipo = GetType(String)
        Me.Conto1GiroCorrisp.zTitolo = "Ricerca Piano dei Conti"
        Me.Conto1GiroCorrisp.zToolTipDescrizione = Nothing
        Me.Conto1GiroCorrisp.zTrePt = False
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.ContropFatture)
        Me.Frame4.Controls.Add(Me.Conto)
        Me.Frame4.Controls.Add(Me.Cfp)
        Me.Frame4.Controls.Add(Me.CfpFatture)
        Me.Frame4.Controls.Add(Me.CodIvaFatture)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(15, 81)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(894, 212)
        Me.Frame4.TabIndex = 108
        Me.Frame4.zCaption = "dati per velocizzare le registrazioni"
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(367, 78)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(117, 28)
        Me.Cfp.TabIndex = 91
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = True
        Me.Cfp.zCaption = "RtCombo"
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Cfp.zLunLabel = 93
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 1
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = "TaInte"
        Me.Cfp.zT1Invisible = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(325, 54)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Contropartita  (conto di costo/ricavo che viene proposto in fase di registrazione" & _
    " fatture ed importazione fatture elettroniche)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(358, 54)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Conto debitore/creditore (per i corrispettivi inserire conto cassa, per fatture s" & _
    "i lascia in bianco salvo che non si voglia che venga proposto automaticamente un" & _
    " cliente o fornitore)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.RifSez)
        Me.TabDati1.Controls.Add(Me.Panel1)
        Me.TabDati1.Controls.Add(Me.McHelp2)
        Me.TabDati1.Controls.Add(Me.Predef)
        Me.TabDati1.Controls.Add(Me.Cod)
        Me.TabDati1.Controls.Add(Me.Tipo)
        Me.TabDati1.Controls.Add(Me.Fisso)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(932, 599)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati principali"
        Me.TabDati1.zVisible = True
        '
        'RifSez
        '
        Me.RifSez.BackColor = System.Drawing.Color.Transparent
        Me.RifSez.Location = New System.Drawing.Point(795, 50)
        Me.RifSez.Name = "RifSez"
        Me.RifSez.Size = New System.Drawing.Size(120, 23)
        Me.RifSez.TabIndex = 119
        Me.RifSez.Value = ""
        Me.RifSez.zAllineaDx = False
        Me.RifSez.zCaption = "Rif.sezionale"
        Me.RifSez.zColoreBlu = False
        Me.RifSez.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.RifSez.zLunLabel = 70
        Me.RifSez.zMaiuscolo = False
        Me.RifSez.zMaxDecimali = -1
        Me.RifSez.zMaxLength = 32767
        Me.RifSez.zMultiLine = False
        Me.RifSez.zNomeCampoField = ""
        Me.RifSez.zNumDecimali = 0
        Me.RifSez.zPriorita = 0
        Me.RifSez.zRsData = "TaInte"
        Me.RifSez.zTipo = GetType(String)
        Me.RifSez.zToolTipDescrizione = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Frame6)
        Me.Panel1.Controls.Add(Me.Descrizione)
        Me.Panel1.Controls.Add(Me.Frame9)
        Me.Panel1.Controls.Add(Me.Frame5)
        Me.Panel1.Controls.Add(Me.RiservatoRevCharge)
        Me.Panel1.Controls.Add(Me.Frame10)
        Me.Panel1.Controls.Add(Me.Frame2)
        Me.Panel1.Controls.Add(Me.Frame7)
        Me.Panel1.Controls.Add(Me.SplitPay)
        Me.Panel1.Location = New System.Drawing.Point(2, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(928, 504)
        Me.Panel1.TabIndex = 118
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Prefisso)
        Me.Frame6.Controls.Add(Me.NFatAuto)
        Me.Frame6.Controls.Add(Me.BarraAnno)
        Me.Frame6.Controls.Add(Me.RiempioDiZeri)
        Me.Frame6.Controls.Add(Me.Suffisso)
        Me.Frame6.Controls.Add(Me.Label2)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.Label8)
        Me.Frame6.Controls.Add(Me.DtFatAuto)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(7, 432)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(914, 70)
        Me.Frame6.TabIndex = 115
        Me.Frame6.zCaption = "data e n.fattura"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'Prefisso
        '
        Me.Prefisso.BackColor = System.Drawing.Color.Transparent
        Me.Prefisso.Location = New System.Drawing.Point(174, 35)
        Me.Prefisso.Name = "Prefisso"
        Me.Prefisso.Size = New System.Drawing.Size(100, 23)
        Me.Prefisso.TabIndex = 107
        Me.Prefisso.Value = ""
        Me.Prefisso.zAllineaDx = False
        Me.Prefisso.zCaption = "prefisso"
        Me.Prefisso.zColoreBlu = False
        Me.Prefisso.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Prefisso.zLunLabel = 55
        Me.Prefisso.zMaiuscolo = True
        Me.Prefisso.zMaxDecimali = -1
        Me.Prefisso.zMaxLength = 32767
        Me.Prefisso.zMultiLine = False
        Me.Prefisso.zNomeCampoField = ""
        Me.Prefisso.zNumDecimali = 0
        Me.Prefisso.zPriorita = 0
        Me.Prefisso.zRsData = "TaInte"
        Me.Prefisso.zTipo = GetType(String)
        Me.Prefisso.zToolTipDescrizione = Nothing
        '
        'BarraAnno
        '
        Me.BarraAnno.BackColor = System.Drawing.Color.Transparent
        Me.BarraAnno.Location = New System.Drawing.Point(738, 22)
        Me.BarraAnno.Name = "BarraAnno"
        Me.BarraAnno.Size = New System.Drawing.Size(167, 20)
        Me.BarraAnno.TabIndex = 110
        Me.BarraAnno.Value = ""
        Me.BarraAnno.zAllineaDx = False
        Me.BarraAnno.zCaption = "Inserisco suffisso ""BarraAnno"""
        Me.BarraAnno.zColoreBlu = False
        Me.BarraAnno.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.BarraAnno.zLunLabel = 130
        Me.BarraAnno.zMaiuscolo = False
        Me.BarraAnno.zMaxDecimali = -1
        Me.BarraAnno.zMaxLength = 32767
        Me.BarraAnno.zMultiLine = False
        Me.BarraAnno.zNomeCampoField = ""
        Me.BarraAnno.zNumDecimali = 0
        Me.BarraAnno.zPriorita = 0
        Me.BarraAnno.zRsData = "TaInte"
        Me.BarraAnno.zTipo = GetType(Boolean)
        Me.BarraAnno.zToolTipDescrizione = Nothing
        '
        'RiempioDiZeri
        '
        Me.RiempioDiZeri.BackColor = System.Drawing.Color.Transparent
        Me.RiempioDiZeri.Location = New System.Drawing.Point(611, 17)
        Me.RiempioDiZeri.Name = "RiempioDiZeri"
        Me.RiempioDiZeri.Size = New System.Drawing.Size(86, 45)
        Me.RiempioDiZeri.TabIndex = 109
        Me.RiempioDiZeri.Value = ""
        Me.RiempioDiZeri.zAllineaDx = False
        Me.RiempioDiZeri.zCaption = "Numero zeri riempimento a sx"
        Me.RiempioDiZeri.zColoreBlu = False
        Me.RiempioDiZeri.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.RiempioDiZeri.zLunLabel = 65
        Me.RiempioDiZeri.zMaiuscolo = True
        Me.RiempioDiZeri.zMaxDecimali = -1
        Me.RiempioDiZeri.zMaxLength = 32767
        Me.RiempioDiZeri.zMultiLine = False
        Me.RiempioDiZeri.zNomeCampoField = ""
        Me.RiempioDiZeri.zNumDecimali = 0
        Me.RiempioDiZeri.zPriorita = 0
        Me.RiempioDiZeri.zRsData = "TaInte"
        Me.RiempioDiZeri.zTipo = GetType(String)
        Me.RiempioDiZeri.zToolTipDescrizione = Nothing
        '
        'Suffisso
        '
        Me.Suffisso.BackColor = System.Drawing.Color.Transparent
        Me.Suffisso.Location = New System.Drawing.Point(280, 35)
        Me.Suffisso.Name = "Suffisso"
        Me.Suffisso.Size = New System.Drawing.Size(102, 23)
        Me.Suffisso.TabIndex = 106
        Me.Suffisso.Value = ""
        Me.Suffisso.zAllineaDx = False
        Me.Suffisso.zCaption = "suffisso"
        Me.Suffisso.zColoreBlu = False
        Me.Suffisso.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Suffisso.zLunLabel = 55
        Me.Suffisso.zMaiuscolo = True
        Me.Suffisso.zMaxDecimali = -1
        Me.Suffisso.zMaxLength = 32767
        Me.Suffisso.zMultiLine = False
        Me.Suffisso.zNomeCampoField = ""
        Me.Suffisso.zNumDecimali = 0
        Me.Suffisso.zPriorita = 0
        Me.Suffisso.zRsData = "TaInte"
        Me.Suffisso.zTipo = GetType(String)
        Me.Suffisso.zToolTipDescrizione = Nothing
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(161, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(267, 20)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "perefisso e suffisso da inserire nel n.fattura automatico"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(432, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 14)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "(data fattura = data registrazione)"
        '
        'Frame9
        '
        Me.Frame9.Controls.Add(Me.CausaleArtRevChargecosto)
        Me.Frame9.Controls.Add(Me.RivaAutofattureRevCharge)
        Me.Frame9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.Location = New System.Drawing.Point(7, 314)
        Me.Frame9.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(916, 62)
        Me.Frame9.TabIndex = 113
        Me.Frame9.zCaption = "solo per registri di tipo 03=acquisti o 05 acquisti reverse carge"
        Me.Frame9.zColore = System.Drawing.Color.Transparent
        Me.Frame9.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame9.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame9.zSpessoreBordo = 1
        Me.Frame9.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame9.zTred = False
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.PswPerForzare)
        Me.Frame5.Controls.Add(Me.ContoIvaRevCh)
        Me.Frame5.Controls.Add(Me.ContoIva)
        Me.Frame5.Controls.Add(Me.ContoIvaSosp)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(8, 168)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(912, 90)
        Me.Frame5.TabIndex = 109
        Me.Frame5.zCaption = "conto iva sul quale vengono inseriti gli importi iva in fase di registrazione fat" & _
    "ture"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'PswPerForzare
        '
        Me.PswPerForzare.BackColor = System.Drawing.Color.Transparent
        Me.PswPerForzare.Location = New System.Drawing.Point(790, 9)
        Me.PswPerForzare.Name = "PswPerForzare"
        Me.PswPerForzare.Size = New System.Drawing.Size(119, 18)
        Me.PswPerForzare.TabIndex = 107
        Me.PswPerForzare.Value = ""
        Me.PswPerForzare.zAllineaDx = True
        Me.PswPerForzare.zCaption = "psw per forzare"
        Me.PswPerForzare.zColoreBlu = False
        Me.PswPerForzare.zDimensione = BrariZa.Varie.Dimensioni.xSmall
        Me.PswPerForzare.zLunLabel = 80
        Me.PswPerForzare.zMaiuscolo = False
        Me.PswPerForzare.zMaxDecimali = -1
        Me.PswPerForzare.zMaxLength = 32767
        Me.PswPerForzare.zMultiLine = False
        Me.PswPerForzare.zNomeCampoField = ""
        Me.PswPerForzare.zNumDecimali = 0
        Me.PswPerForzare.zPriorita = 0
        Me.PswPerForzare.zRsData = ""
        Me.PswPerForzare.zTipo = GetType(String)
        Me.PswPerForzare.zToolTipDescrizione = Nothing
        '
        'ContoIvaRevCh
        '
        Me.ContoIvaRevCh.BackColor = System.Drawing.Color.Transparent
        Me.ContoIvaRevCh.Location = New System.Drawing.Point(4, 64)
        Me.ContoIvaRevCh.Name = "ContoIvaRevCh"
        Me.ContoIvaRevCh.Size = New System.Drawing.Size(770, 23)
        Me.ContoIvaRevCh.TabIndex = 106
        Me.ContoIvaRevCh.Value = ""
        Me.ContoIvaRevCh.zAllineaDx = False
        Me.ContoIvaRevCh.zCaption = "Conto Iva reverse charge"
        Me.ContoIvaRevCh.zColoreBlu = False
        Me.ContoIvaRevCh.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoIvaRevCh.zEsceAncheSeNonEsiste = False
        Me.ContoIvaRevCh.zEventoBinocolo = True
        Me.ContoIvaRevCh.zINIfile = ""
        Me.ContoIvaRevCh.zLunCod = 80
        Me.ContoIvaRevCh.zLunLabel = 350
        Me.ContoIvaRevCh.zMaiuscolo = True
        Me.ContoIvaRevCh.zMaxLength = 32767
        Me.ContoIvaRevCh.zNomeCampoDescr = "Descrizione1"
        Me.ContoIvaRevCh.zNomeCampoDescr1 = ""
        Me.ContoIvaRevCh.zNomeCampoField = ""
        Me.ContoIvaRevCh.zNomeCampoIngresso = "cod"
        Me.ContoIvaRevCh.zObbligatorio = False
        Me.ContoIvaRevCh.zOrderBy = "cod"
        Me.ContoIvaRevCh.zOrdineDescrescente = False
        Me.ContoIvaRevCh.zPriorita = 0
        Me.ContoIvaRevCh.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoIvaRevCh.zRsData = "TaInte"
        Me.ContoIvaRevCh.zSt = Nothing
        Me.ContoIvaRevCh.zTipo = GetType(String)
        Me.ContoIvaRevCh.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoIvaRevCh.zToolTipDescrizione = Nothing
        Me.ContoIvaRevCh.zTrePt = False
        '
        'RiservatoRevCharge
        '
        Me.RiservatoRevCharge.AllowDrop = True
        Me.RiservatoRevCharge.BackColor = System.Drawing.Color.Transparent
        Me.RiservatoRevCharge.Location = New System.Drawing.Point(12, 48)
        Me.RiservatoRevCharge.Name = "RiservatoRevCharge"
        Me.RiservatoRevCharge.Size = New System.Drawing.Size(300, 23)
        Me.RiservatoRevCharge.TabIndex = 75
        Me.RiservatoRevCharge.Value = ""
        Me.RiservatoRevCharge.zAllineaDx = False
        Me.RiservatoRevCharge.zCaption = "Registro riservato alle fatture reverse charge"
        Me.RiservatoRevCharge.zColoreBlu = False
        Me.RiservatoRevCharge.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.RiservatoRevCharge.zLunLabel = 130
        Me.RiservatoRevCharge.zMaiuscolo = False
        Me.RiservatoRevCharge.zMaxDecimali = -1
        Me.RiservatoRevCharge.zMaxLength = 32767
        Me.RiservatoRevCharge.zMultiLine = False
        Me.RiservatoRevCharge.zNomeCampoField = Nothing
        Me.RiservatoRevCharge.zNumDecimali = 0
        Me.RiservatoRevCharge.zPriorita = 0
        Me.RiservatoRevCharge.zRsData = "TaInte"
        Me.RiservatoRevCharge.zTipo = GetType(Boolean)
        Me.RiservatoRevCharge.zToolTipDescrizione = Nothing
        '
        'Frame10
        '
        Me.Frame10.Controls.Add(Me.CorrispRegMensile)
        Me.Frame10.Controls.Add(Me.CorrispCauGiro)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.Location = New System.Drawing.Point(8, 266)
        Me.Frame10.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(914, 40)
        Me.Frame10.TabIndex = 114
        Me.Frame10.zCaption = "solo per corrispettivi (tipi registro 02 e 07)"
        Me.Frame10.zColore = System.Drawing.Color.Transparent
        Me.Frame10.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame10.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.zSpessoreBordo = 1
        Me.Frame10.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame10.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.CausaleArtNVarA)
        Me.Frame2.Controls.Add(Me.CausaleArt)
        Me.Frame2.Controls.Add(Me.CausaleArtNVarD)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(8, 74)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(911, 86)
        Me.Frame2.TabIndex = 107
        Me.Frame2.zCaption = "causali per registrazione fatture, note di credito, corrispettivi"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.Controp74Ter)
        Me.Frame7.Controls.Add(Me.Causale74Ter)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(7, 384)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(914, 40)
        Me.Frame7.TabIndex = 116
        Me.Frame7.zCaption = "solo per registro iva 74ter (tipo registro AV)"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.zSpessoreBordo = 1
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'Controp74Ter
        '
        Me.Controp74Ter.BackColor = System.Drawing.Color.Transparent
        Me.Controp74Ter.Location = New System.Drawing.Point(481, 14)
        Me.Controp74Ter.Name = "Controp74Ter"
        Me.Controp74Ter.Size = New System.Drawing.Size(425, 23)
        Me.Controp74Ter.TabIndex = 90
        Me.Controp74Ter.Value = ""
        Me.Controp74Ter.zAllineaDx = False
        Me.Controp74Ter.zCaption = "Conto ricavi"
        Me.Controp74Ter.zColoreBlu = False
        Me.Controp74Ter.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Controp74Ter.zEsceAncheSeNonEsiste = False
        Me.Controp74Ter.zEventoBinocolo = True
        Me.Controp74Ter.zINIfile = ""
        Me.Controp74Ter.zLunCod = 60
        Me.Controp74Ter.zLunLabel = 60
        Me.Controp74Ter.zMaiuscolo = True
        Me.Controp74Ter.zMaxLength = 32767
        Me.Controp74Ter.zNomeCampoDescr = "Descrizione1"
        Me.Controp74Ter.zNomeCampoDescr1 = ""
        Me.Controp74Ter.zNomeCampoField = ""
        Me.Controp74Ter.zNomeCampoIngresso = "cod"
        Me.Controp74Ter.zObbligatorio = False
        Me.Controp74Ter.zOrderBy = "cod"
        Me.Controp74Ter.zOrdineDescrescente = False
        Me.Controp74Ter.zPriorita = 0
        Me.Controp74Ter.zRecordSource = "Select * from zconti where cfp='P' and ContoRiepCF='P'"
        Me.Controp74Ter.zRsData = "TaInte"
        Me.Controp74Ter.zSt = Nothing
        Me.Controp74Ter.zTipo = GetType(String)
        Me.Controp74Ter.zTitolo = "Ricerca Piano dei Conti"
        Me.Controp74Ter.zToolTipDescrizione = Nothing
        Me.Controp74Ter.zTrePt = False
        '
        'Causale74Ter
        '
        Me.Causale74Ter.BackColor = System.Drawing.Color.Transparent
        Me.Causale74Ter.Location = New System.Drawing.Point(2, 14)
        Me.Causale74Ter.Name = "Causale74Ter"
        Me.Causale74Ter.Size = New System.Drawing.Size(504, 23)
        Me.Causale74Ter.TabIndex = 91
        Me.Causale74Ter.Value = ""
        Me.Causale74Ter.zAllineaDx = False
        Me.Causale74Ter.zCaption = "Causale per scrittura 'ricavi a iva'"
        Me.Causale74Ter.zColoreBlu = False
        Me.Causale74Ter.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Causale74Ter.zEsceAncheSeNonEsiste = False
        Me.Causale74Ter.zEventoBinocolo = False
        Me.Causale74Ter.zINIfile = ""
        Me.Causale74Ter.zLunCod = 80
        Me.Causale74Ter.zLunLabel = 160
        Me.Causale74Ter.zMaiuscolo = True
        Me.Causale74Ter.zMaxLength = 32767
        Me.Causale74Ter.zNomeCampoDescr = "Descrizione"
        Me.Causale74Ter.zNomeCampoDescr1 = ""
        Me.Causale74Ter.zNomeCampoField = ""
        Me.Causale74Ter.zNomeCampoIngresso = "Cod"
        Me.Causale74Ter.zObbligatorio = False
        Me.Causale74Ter.zOrderBy = "Cod"
        Me.Causale74Ter.zOrdineDescrescente = False
        Me.Causale74Ter.zPriorita = 0
        Me.Causale74Ter.zRecordSource = "select * from zcausaliArt"
        Me.Causale74Ter.zRsData = "TaInte"
        Me.Causale74Ter.zSt = Nothing
        Me.Causale74Ter.zTipo = GetType(String)
        Me.Causale74Ter.zTitolo = "Ricerca Causali Contabili"
        Me.Causale74Ter.zToolTipDescrizione = Nothing
        Me.Causale74Ter.zTrePt = False
        '
        'SplitPay
        '
        Me.SplitPay.AllowDrop = True
        Me.SplitPay.BackColor = System.Drawing.Color.Transparent
        Me.SplitPay.Location = New System.Drawing.Point(12, 27)
        Me.SplitPay.Name = "SplitPay"
        Me.SplitPay.Size = New System.Drawing.Size(603, 23)
        Me.SplitPay.TabIndex = 74
        Me.SplitPay.Value = ""
        Me.SplitPay.zAllineaDx = False
        Me.SplitPay.zCaption = "Registro iva riservato alle fatture Pubblica Amministrazione soggette allo SplitP" & _
    "ayment"
        Me.SplitPay.zColoreBlu = False
        Me.SplitPay.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.SplitPay.zLunLabel = 130
        Me.SplitPay.zMaiuscolo = False
        Me.SplitPay.zMaxDecimali = -1
        Me.SplitPay.zMaxLength = 32767
        Me.SplitPay.zMultiLine = False
        Me.SplitPay.zNomeCampoField = Nothing
        Me.SplitPay.zNumDecimali = 0
        Me.SplitPay.zPriorita = 0
        Me.SplitPay.zRsData = "TaInte"
        Me.SplitPay.zTipo = GetType(Boolean)
        Me.SplitPay.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(10, 1)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 40)
        Me.McHelp2.TabIndex = 117
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp2.zFileDaAprire = "zRegistriIva-McHelp.html#Dati"
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.pStampa)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(945, 647)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(24, 293)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(213, 25)
        Me.pStampa.TabIndex = 527
        Me.pStampa.Text = "stampa elenco registri iva"
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(24, 41)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(423, 40)
        Me.McHelp1.TabIndex = 60
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp1.zFileDaAprire = "zRegistriIva-McHelp.html"
        '
        'zRegistriIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 670)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zRegistriIva"
        Me.Text = "Tabella REGISTRI IVA"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Tipo As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CorrispRegMensile As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents RivaAutofattureRevCharge As BrariZa.Rt
    Friend WithEvents CausaleArtNVarD As BrariZa.Rt
    Friend WithEvents ContropFatture As BrariZa.Rt
    Friend WithEvents CfpFatture As BrariZa.RtCombo
    Friend WithEvents CorrispCauGiro As BrariZa.Rt
    Friend WithEvents ContoIva As BrariZa.Rt
    Friend WithEvents CausaleArtRevChargecosto As BrariZa.Rt
    Friend WithEvents NFatAuto As BrariZa.iDatiText
    Friend WithEvents CodIvaFatture As BrariZa.Rt
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CausaleArtNVarA As BrariZa.Rt
    Friend WithEvents DtFatAuto As BrariZa.iDatiText
    Friend WithEvents Predef As BrariZa.iDatiText
    Friend WithEvents ContoIvaSosp As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents Frame10 As BrariZa.Frame
    Friend WithEvents Frame9 As BrariZa.Frame
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Cfp As BrariZa.RtCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents ContoIvaRevCh As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents SplitPay As BrariZa.iDatiText
    Friend WithEvents Suffisso As BrariZa.iDatiText
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Prefisso As BrariZa.iDatiText
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents Controp74Ter As BrariZa.Rt
    Friend WithEvents Causale74Ter As BrariZa.Rt
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents pDuplica As BrariZa.Bottone
    Friend WithEvents RiempioDiZeri As BrariZa.iDatiText
    Friend WithEvents RiservatoRevCharge As BrariZa.iDatiText
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PswPerForzare As BrariZa.iDatiText
    Friend WithEvents BarraAnno As BrariZa.iDatiText
    Friend WithEvents Conto2GiroCorrisp As BrariZa.Rt
    Friend WithEvents Conto1GiroCorrisp As BrariZa.Rt
    Friend WithEvents GiroCorrisp As BrariZa.iDatiText
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Frame8 As BrariZa.Frame
    Friend WithEvents RifSez As BrariZa.iDatiText
    Friend WithEvents CausaleGiroCorrisp As BrariZa.Rt

End Class
