<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzaPrezzi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizzaPrezzi))
        Me.PanelSituazioneMagazzino = New System.Windows.Forms.Panel()
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Giacenza = New BrariZa.McTotali()
        Me.AaData = New BrariZa.iDatiText()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.PrezzoUltimoConSconti = New BrariZa.Label(Me.components)
        Me.OrdinatoFornitori = New BrariZa.McTotali()
        Me.CostoUltimoConSconti = New BrariZa.Label(Me.components)
        Me.OrdinatoClienti = New BrariZa.McTotali()
        Me.PrezzoMedio = New BrariZa.McTotali()
        Me.Disponibile = New BrariZa.McTotali()
        Me.PrezzoUltimo = New BrariZa.McTotali()
        Me.CostoUltimo = New BrariZa.McTotali()
        Me.CostoMedio = New BrariZa.McTotali()
        Me.DaData = New BrariZa.iDatiText()
        Me.PAggiorna = New BrariZa.Bottone(Me.components)
        Me.LabelDocumento = New BrariZa.LabelMultiLine()
        Me.LabelPrezzoDa = New BrariZa.LabelMultiLine()
        Me.ListinoCliFor = New BrariZa.Label(Me.components)
        Me.Sc3CliFor = New BrariZa.McTotali()
        Me.Sc2CliFor = New BrariZa.McTotali()
        Me.Sc1CliFor = New BrariZa.McTotali()
        Me.Label5 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Sc3 = New BrariZa.McTotali()
        Me.Sc2 = New BrariZa.McTotali()
        Me.Sc1 = New BrariZa.McTotali()
        Me.Prezzo = New BrariZa.McTotali()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.LabelDatiProdotto = New BrariZa.LabelMultiLine()
        Me.LabelDatiCliente = New BrariZa.LabelMultiLine()
        Me.GrigliaListini_r = New BrariZa.GrigliaX()
        Me.PanelPrPerQ = New System.Windows.Forms.Panel()
        Me.pSel10 = New System.Windows.Forms.Button()
        Me.Q10List = New BrariZa.iDatiText()
        Me.PrezzoQ10List = New BrariZa.iDatiText()
        Me.pSel09 = New System.Windows.Forms.Button()
        Me.Q09List = New BrariZa.iDatiText()
        Me.PrezzoQ09List = New BrariZa.iDatiText()
        Me.pSel08 = New System.Windows.Forms.Button()
        Me.Q08List = New BrariZa.iDatiText()
        Me.PrezzoQ08List = New BrariZa.iDatiText()
        Me.pSel07 = New System.Windows.Forms.Button()
        Me.Q07List = New BrariZa.iDatiText()
        Me.PrezzoQ07List = New BrariZa.iDatiText()
        Me.IdOrd_r = New BrariZa.Label(Me.components)
        Me.pChiudiX = New System.Windows.Forms.Button()
        Me.pSel06 = New System.Windows.Forms.Button()
        Me.pSel05 = New System.Windows.Forms.Button()
        Me.pSel04 = New System.Windows.Forms.Button()
        Me.pSel03 = New System.Windows.Forms.Button()
        Me.pSel02 = New System.Windows.Forms.Button()
        Me.pSel01 = New System.Windows.Forms.Button()
        Me.Label7 = New BrariZa.Label(Me.components)
        Me.Q06List = New BrariZa.iDatiText()
        Me.PrezzoQ06List = New BrariZa.iDatiText()
        Me.Q05List = New BrariZa.iDatiText()
        Me.PrezzoQ05List = New BrariZa.iDatiText()
        Me.Q04List = New BrariZa.iDatiText()
        Me.PrezzoQ04List = New BrariZa.iDatiText()
        Me.Q03List = New BrariZa.iDatiText()
        Me.PrezzoQ03List = New BrariZa.iDatiText()
        Me.Q02List = New BrariZa.iDatiText()
        Me.PrezzoQ02List = New BrariZa.iDatiText()
        Me.Q01List = New BrariZa.iDatiText()
        Me.PrezzoQ01List = New BrariZa.iDatiText()
        Me.Label8 = New BrariZa.Label(Me.components)
        Me.Label6 = New BrariZa.Label(Me.components)
        Me.AcqSc3 = New BrariZa.McTotali()
        Me.AcqSc2 = New BrariZa.McTotali()
        Me.AcqSc1 = New BrariZa.McTotali()
        Me.AcqPrezzo = New BrariZa.McTotali()
        Me.Label9 = New BrariZa.Label(Me.components)
        Me.PanelSituazioneMagazzino.SuspendLayout
        Me.PanelPrPerQ.SuspendLayout
        Me.SuspendLayout
        '
        'PanelSituazioneMagazzino
        '
        Me.PanelSituazioneMagazzino.Controls.Add(Me.Label4)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.Giacenza)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.AaData)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.DataInizioMovMag)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.PrezzoUltimoConSconti)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.OrdinatoFornitori)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.CostoUltimoConSconti)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.OrdinatoClienti)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.PrezzoMedio)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.Disponibile)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.PrezzoUltimo)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.CostoUltimo)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.CostoMedio)
        Me.PanelSituazioneMagazzino.Controls.Add(Me.DaData)
        Me.PanelSituazioneMagazzino.Location = New System.Drawing.Point(2, 351)
        Me.PanelSituazioneMagazzino.Name = "PanelSituazioneMagazzino"
        Me.PanelSituazioneMagazzino.Size = New System.Drawing.Size(529, 88)
        Me.PanelSituazioneMagazzino.TabIndex = 735
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 17)
        Me.Label4.TabIndex = 736
        Me.Label4.Text = "Situazione magazzino"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Giacenza
        '
        Me.Giacenza.BackColor = System.Drawing.Color.White
        Me.Giacenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Giacenza.Location = New System.Drawing.Point(18, 21)
        Me.Giacenza.Name = "Giacenza"
        Me.Giacenza.Size = New System.Drawing.Size(170, 16)
        Me.Giacenza.TabIndex = 79
        Me.Giacenza.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Giacenza.zCaption = "Giacenza"
        Me.Giacenza.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Giacenza.ZLarghezza = 170
        Me.Giacenza.zMaschera = "#,###,##0.000"
        Me.Giacenza.zNoBordo = false
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(424, 2)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(79, 20)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.Visible = false
        Me.AaData.zAllineaDx = false
        Me.AaData.zCaption = "fino al"
        Me.AaData.zColoreBlu = false
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Supersmall
        Me.AaData.zLunLabel = 35
        Me.AaData.zMaiuscolo = false
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = false
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = System.Type.GetType("System.DateTime")
        Me.AaData.zToolTipDescrizione = Nothing
        '
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = false
        Me.DataInizioMovMag.Location = New System.Drawing.Point(383, -13)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(145, 32)
        Me.DataInizioMovMag.TabIndex = 723
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.Visible = false
        Me.DataInizioMovMag.zAllineaDx = true
        Me.DataInizioMovMag.zCaption = "data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zColoreBlu = false
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Supersmall
        Me.DataInizioMovMag.zLunLabel = 100
        Me.DataInizioMovMag.zMaiuscolo = false
        Me.DataInizioMovMag.zMaxDecimali = -1
        Me.DataInizioMovMag.zMaxLength = 32767
        Me.DataInizioMovMag.zMultiLine = false
        Me.DataInizioMovMag.zNomeCampoField = "Dt"
        Me.DataInizioMovMag.zNumDecimali = 0
        Me.DataInizioMovMag.zPriorita = 0
        Me.DataInizioMovMag.zRsData = ""
        Me.DataInizioMovMag.zTipo = System.Type.GetType("System.DateTime")
        Me.DataInizioMovMag.zToolTipDescrizione = Nothing
        '
        'PrezzoUltimoConSconti
        '
        Me.PrezzoUltimoConSconti.AutoSize = true
        Me.PrezzoUltimoConSconti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.PrezzoUltimoConSconti.Location = New System.Drawing.Point(377, 50)
        Me.PrezzoUltimoConSconti.Name = "PrezzoUltimoConSconti"
        Me.PrezzoUltimoConSconti.Size = New System.Drawing.Size(120, 17)
        Me.PrezzoUltimoConSconti.TabIndex = 83
        Me.PrezzoUltimoConSconti.Text = "PrezzoUltimoConSconti"
        Me.PrezzoUltimoConSconti.UseCompatibleTextRendering = true
        Me.PrezzoUltimoConSconti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'OrdinatoFornitori
        '
        Me.OrdinatoFornitori.BackColor = System.Drawing.Color.White
        Me.OrdinatoFornitori.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrdinatoFornitori.Location = New System.Drawing.Point(18, 36)
        Me.OrdinatoFornitori.Name = "OrdinatoFornitori"
        Me.OrdinatoFornitori.Size = New System.Drawing.Size(170, 16)
        Me.OrdinatoFornitori.TabIndex = 74
        Me.OrdinatoFornitori.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OrdinatoFornitori.zCaption = "Ordinato Fornitori"
        Me.OrdinatoFornitori.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.OrdinatoFornitori.ZLarghezza = 170
        Me.OrdinatoFornitori.zMaschera = "#,###,##0.00"
        Me.OrdinatoFornitori.zNoBordo = false
        '
        'CostoUltimoConSconti
        '
        Me.CostoUltimoConSconti.AutoSize = true
        Me.CostoUltimoConSconti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.CostoUltimoConSconti.Location = New System.Drawing.Point(378, 22)
        Me.CostoUltimoConSconti.Name = "CostoUltimoConSconti"
        Me.CostoUltimoConSconti.Size = New System.Drawing.Size(115, 17)
        Me.CostoUltimoConSconti.TabIndex = 82
        Me.CostoUltimoConSconti.Text = "CostoUltimoConSconti"
        Me.CostoUltimoConSconti.UseCompatibleTextRendering = true
        Me.CostoUltimoConSconti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'OrdinatoClienti
        '
        Me.OrdinatoClienti.BackColor = System.Drawing.Color.White
        Me.OrdinatoClienti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrdinatoClienti.Location = New System.Drawing.Point(18, 51)
        Me.OrdinatoClienti.Name = "OrdinatoClienti"
        Me.OrdinatoClienti.Size = New System.Drawing.Size(170, 16)
        Me.OrdinatoClienti.TabIndex = 75
        Me.OrdinatoClienti.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.OrdinatoClienti.zCaption = "Ordinato clienti"
        Me.OrdinatoClienti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.OrdinatoClienti.ZLarghezza = 170
        Me.OrdinatoClienti.zMaschera = "#,###,##0.00"
        Me.OrdinatoClienti.zNoBordo = false
        '
        'PrezzoMedio
        '
        Me.PrezzoMedio.BackColor = System.Drawing.Color.White
        Me.PrezzoMedio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrezzoMedio.Location = New System.Drawing.Point(207, 67)
        Me.PrezzoMedio.Name = "PrezzoMedio"
        Me.PrezzoMedio.Size = New System.Drawing.Size(170, 16)
        Me.PrezzoMedio.TabIndex = 81
        Me.PrezzoMedio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PrezzoMedio.zCaption = "Prezzo medio"
        Me.PrezzoMedio.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PrezzoMedio.ZLarghezza = 170
        Me.PrezzoMedio.zMaschera = "#,###,##0.00"
        Me.PrezzoMedio.zNoBordo = false
        '
        'Disponibile
        '
        Me.Disponibile.BackColor = System.Drawing.Color.White
        Me.Disponibile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disponibile.Location = New System.Drawing.Point(18, 66)
        Me.Disponibile.Name = "Disponibile"
        Me.Disponibile.Size = New System.Drawing.Size(170, 16)
        Me.Disponibile.TabIndex = 76
        Me.Disponibile.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Disponibile.zCaption = "Disponibile"
        Me.Disponibile.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Disponibile.ZLarghezza = 170
        Me.Disponibile.zMaschera = "#,###,##0.00"
        Me.Disponibile.zNoBordo = false
        '
        'PrezzoUltimo
        '
        Me.PrezzoUltimo.BackColor = System.Drawing.Color.White
        Me.PrezzoUltimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrezzoUltimo.Location = New System.Drawing.Point(207, 52)
        Me.PrezzoUltimo.Name = "PrezzoUltimo"
        Me.PrezzoUltimo.Size = New System.Drawing.Size(170, 16)
        Me.PrezzoUltimo.TabIndex = 80
        Me.PrezzoUltimo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.PrezzoUltimo.zCaption = "Prezzo ultimo"
        Me.PrezzoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.PrezzoUltimo.ZLarghezza = 170
        Me.PrezzoUltimo.zMaschera = "#,###,##0.00"
        Me.PrezzoUltimo.zNoBordo = false
        '
        'CostoUltimo
        '
        Me.CostoUltimo.BackColor = System.Drawing.Color.White
        Me.CostoUltimo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CostoUltimo.Location = New System.Drawing.Point(207, 22)
        Me.CostoUltimo.Name = "CostoUltimo"
        Me.CostoUltimo.Size = New System.Drawing.Size(170, 16)
        Me.CostoUltimo.TabIndex = 77
        Me.CostoUltimo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.CostoUltimo.zCaption = "Costo ultimo"
        Me.CostoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CostoUltimo.ZLarghezza = 170
        Me.CostoUltimo.zMaschera = "#,###,##0.00"
        Me.CostoUltimo.zNoBordo = false
        '
        'CostoMedio
        '
        Me.CostoMedio.BackColor = System.Drawing.Color.White
        Me.CostoMedio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CostoMedio.Location = New System.Drawing.Point(207, 37)
        Me.CostoMedio.Name = "CostoMedio"
        Me.CostoMedio.Size = New System.Drawing.Size(170, 16)
        Me.CostoMedio.TabIndex = 78
        Me.CostoMedio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.CostoMedio.zCaption = "Costo medio"
        Me.CostoMedio.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CostoMedio.ZLarghezza = 170
        Me.CostoMedio.zMaschera = "#,###,##0.00"
        Me.CostoMedio.zNoBordo = false
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(440, -1)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(79, 20)
        Me.DaData.TabIndex = 724
        Me.DaData.Value = ""
        Me.DaData.Visible = false
        Me.DaData.zAllineaDx = false
        Me.DaData.zCaption = "DaData"
        Me.DaData.zColoreBlu = false
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Supersmall
        Me.DaData.zLunLabel = 35
        Me.DaData.zMaiuscolo = false
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = false
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = System.Type.GetType("System.DateTime")
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'PAggiorna
        '
        Me.PAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!)
        Me.PAggiorna.ForeColor = System.Drawing.Color.Black
        Me.PAggiorna.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PAggiorna.Location = New System.Drawing.Point(479, 3)
        Me.PAggiorna.Name = "PAggiorna"
        Me.PAggiorna.Size = New System.Drawing.Size(57, 22)
        Me.PAggiorna.TabIndex = 1
        Me.PAggiorna.Text = "aggiorna"
        Me.PAggiorna.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.PAggiorna.UseVisualStyleBackColor = true
        Me.PAggiorna.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.PAggiorna.zTred = false
        '
        'LabelDocumento
        '
        Me.LabelDocumento.ForeColor = System.Drawing.Color.Blue
        Me.LabelDocumento.Location = New System.Drawing.Point(2, 3)
        Me.LabelDocumento.Name = "LabelDocumento"
        Me.LabelDocumento.Size = New System.Drawing.Size(522, 18)
        Me.LabelDocumento.TabIndex = 746
        Me.LabelDocumento.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDocumento.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelDocumento.zText = "Documento 1234 C10 Fatture xxxxxxx"
        Me.LabelDocumento.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelPrezzoDa
        '
        Me.LabelPrezzoDa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelPrezzoDa.ForeColor = System.Drawing.Color.Black
        Me.LabelPrezzoDa.Location = New System.Drawing.Point(12, 23)
        Me.LabelPrezzoDa.Name = "LabelPrezzoDa"
        Me.LabelPrezzoDa.Size = New System.Drawing.Size(524, 65)
        Me.LabelPrezzoDa.TabIndex = 745
        Me.LabelPrezzoDa.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelPrezzoDa.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.LabelPrezzoDa.zText = "LabelPrezzoDa"
        Me.LabelPrezzoDa.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ListinoCliFor
        '
        Me.ListinoCliFor.BackColor = System.Drawing.SystemColors.Control
        Me.ListinoCliFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListinoCliFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.ListinoCliFor.Location = New System.Drawing.Point(199, 210)
        Me.ListinoCliFor.Name = "ListinoCliFor"
        Me.ListinoCliFor.Size = New System.Drawing.Size(82, 20)
        Me.ListinoCliFor.TabIndex = 744
        Me.ListinoCliFor.Text = "ListinoCliFor"
        Me.ListinoCliFor.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Sc3CliFor
        '
        Me.Sc3CliFor.BackColor = System.Drawing.SystemColors.Control
        Me.Sc3CliFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc3CliFor.Location = New System.Drawing.Point(283, 185)
        Me.Sc3CliFor.Name = "Sc3CliFor"
        Me.Sc3CliFor.Size = New System.Drawing.Size(40, 20)
        Me.Sc3CliFor.TabIndex = 743
        Me.Sc3CliFor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc3CliFor.zCaption = "Sc%"
        Me.Sc3CliFor.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc3CliFor.ZLarghezza = 40
        Me.Sc3CliFor.zMaschera = "#,###,##0.00"
        Me.Sc3CliFor.zNoBordo = false
        '
        'Sc2CliFor
        '
        Me.Sc2CliFor.BackColor = System.Drawing.SystemColors.Control
        Me.Sc2CliFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc2CliFor.Location = New System.Drawing.Point(241, 185)
        Me.Sc2CliFor.Name = "Sc2CliFor"
        Me.Sc2CliFor.Size = New System.Drawing.Size(40, 20)
        Me.Sc2CliFor.TabIndex = 742
        Me.Sc2CliFor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc2CliFor.zCaption = "Sc%"
        Me.Sc2CliFor.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc2CliFor.ZLarghezza = 40
        Me.Sc2CliFor.zMaschera = "#,###,##0.00"
        Me.Sc2CliFor.zNoBordo = false
        '
        'Sc1CliFor
        '
        Me.Sc1CliFor.BackColor = System.Drawing.SystemColors.Control
        Me.Sc1CliFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc1CliFor.Location = New System.Drawing.Point(199, 185)
        Me.Sc1CliFor.Name = "Sc1CliFor"
        Me.Sc1CliFor.Size = New System.Drawing.Size(40, 20)
        Me.Sc1CliFor.TabIndex = 741
        Me.Sc1CliFor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc1CliFor.zCaption = "Sc%"
        Me.Sc1CliFor.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc1CliFor.ZLarghezza = 40
        Me.Sc1CliFor.zMaschera = "#,###,##0.00"
        Me.Sc1CliFor.zNoBordo = false
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label5.Location = New System.Drawing.Point(16, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(173, 17)
        Me.Label5.TabIndex = 740
        Me.Label5.Text = "Listino in anagrafica cli/for"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label2.Location = New System.Drawing.Point(16, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 17)
        Me.Label2.TabIndex = 739
        Me.Label2.Text = "Sconti in anagrafica cli/for"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(6, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 17)
        Me.Label3.TabIndex = 738
        Me.Label3.Text = "Listini vendita/acquisto"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Sc3
        '
        Me.Sc3.BackColor = System.Drawing.SystemColors.Control
        Me.Sc3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc3.Location = New System.Drawing.Point(432, 116)
        Me.Sc3.Name = "Sc3"
        Me.Sc3.Size = New System.Drawing.Size(40, 20)
        Me.Sc3.TabIndex = 737
        Me.Sc3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc3.zCaption = "Sc%"
        Me.Sc3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc3.ZLarghezza = 40
        Me.Sc3.zMaschera = "#,###,##0.00"
        Me.Sc3.zNoBordo = false
        '
        'Sc2
        '
        Me.Sc2.BackColor = System.Drawing.SystemColors.Control
        Me.Sc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc2.Location = New System.Drawing.Point(390, 116)
        Me.Sc2.Name = "Sc2"
        Me.Sc2.Size = New System.Drawing.Size(40, 20)
        Me.Sc2.TabIndex = 736
        Me.Sc2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc2.zCaption = "Sc%"
        Me.Sc2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc2.ZLarghezza = 40
        Me.Sc2.zMaschera = "#,###,##0.00"
        Me.Sc2.zNoBordo = false
        '
        'Sc1
        '
        Me.Sc1.BackColor = System.Drawing.SystemColors.Control
        Me.Sc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sc1.Location = New System.Drawing.Point(348, 116)
        Me.Sc1.Name = "Sc1"
        Me.Sc1.Size = New System.Drawing.Size(40, 20)
        Me.Sc1.TabIndex = 732
        Me.Sc1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Sc1.zCaption = "Sc%"
        Me.Sc1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Sc1.ZLarghezza = 40
        Me.Sc1.zMaschera = "#,###,##0.00"
        Me.Sc1.zNoBordo = false
        '
        'Prezzo
        '
        Me.Prezzo.BackColor = System.Drawing.SystemColors.Control
        Me.Prezzo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Prezzo.Location = New System.Drawing.Point(265, 116)
        Me.Prezzo.Name = "Prezzo"
        Me.Prezzo.Size = New System.Drawing.Size(80, 20)
        Me.Prezzo.TabIndex = 400
        Me.Prezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Prezzo.zCaption = "Prezzo"
        Me.Prezzo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Prezzo.ZLarghezza = 80
        Me.Prezzo.zMaschera = "#,###,##0.00"
        Me.Prezzo.zNoBordo = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label1.Location = New System.Drawing.Point(16, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 17)
        Me.Label1.TabIndex = 733
        Me.Label1.Text = "Prezzo e sconti in anagrafica prodotto"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'LabelDatiProdotto
        '
        Me.LabelDatiProdotto.ForeColor = System.Drawing.Color.Blue
        Me.LabelDatiProdotto.Location = New System.Drawing.Point(2, 94)
        Me.LabelDatiProdotto.Name = "LabelDatiProdotto"
        Me.LabelDatiProdotto.Size = New System.Drawing.Size(522, 18)
        Me.LabelDatiProdotto.TabIndex = 737
        Me.LabelDatiProdotto.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDatiProdotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelDatiProdotto.zText = "Prodotto ABCE1235 DESCRIZIONE DEL PRODOTTO SWDDSWWD"
        Me.LabelDatiProdotto.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LabelDatiCliente
        '
        Me.LabelDatiCliente.ForeColor = System.Drawing.Color.Blue
        Me.LabelDatiCliente.Location = New System.Drawing.Point(2, 166)
        Me.LabelDatiCliente.Name = "LabelDatiCliente"
        Me.LabelDatiCliente.Size = New System.Drawing.Size(458, 23)
        Me.LabelDatiCliente.TabIndex = 736
        Me.LabelDatiCliente.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelDatiCliente.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelDatiCliente.zText = "Cliente/Fornitore NOME DEL CLIENTE O FORNITORE"
        Me.LabelDatiCliente.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'GrigliaListini_r
        '
        Me.GrigliaListini_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GrigliaListini_r.Location = New System.Drawing.Point(19, 252)
        Me.GrigliaListini_r.Name = "GrigliaListini_r"
        Me.GrigliaListini_r.Size = New System.Drawing.Size(505, 94)
        Me.GrigliaListini_r.TabIndex = 0
        Me.GrigliaListini_r.zAbilitaCerca = true
        Me.GrigliaListini_r.zAbilitaFiltra = false
        Me.GrigliaListini_r.zAdattaColonneAlTitolo = false
        Me.GrigliaListini_r.zAlternateColor = false
        Me.GrigliaListini_r.zBackColorCells = System.Drawing.SystemColors.Control
        Me.GrigliaListini_r.zCaption = ""
        Me.GrigliaListini_r.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaListini_r.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GrigliaListini_r.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GrigliaListini_r.zNomeCampoIngresso = Nothing
        Me.GrigliaListini_r.ZOrderBy = Nothing
        Me.GrigliaListini_r.zOrdineDescrescente = false
        Me.GrigliaListini_r.ZRecordSource = Nothing
        Me.GrigliaListini_r.zSelezBluConAspRiga = true
        Me.GrigliaListini_r.zSpessoreBordo = 0
        Me.GrigliaListini_r.ZTabTemp = ""
        Me.GrigliaListini_r.zTred = false
        Me.GrigliaListini_r.zValoreIniziale = Nothing
        '
        'PanelPrPerQ
        '
        Me.PanelPrPerQ.AutoScroll = true
        Me.PanelPrPerQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrPerQ.Controls.Add(Me.pSel10)
        Me.PanelPrPerQ.Controls.Add(Me.Q10List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ10List)
        Me.PanelPrPerQ.Controls.Add(Me.pSel09)
        Me.PanelPrPerQ.Controls.Add(Me.Q09List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ09List)
        Me.PanelPrPerQ.Controls.Add(Me.pSel08)
        Me.PanelPrPerQ.Controls.Add(Me.Q08List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ08List)
        Me.PanelPrPerQ.Controls.Add(Me.pSel07)
        Me.PanelPrPerQ.Controls.Add(Me.Q07List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ07List)
        Me.PanelPrPerQ.Controls.Add(Me.IdOrd_r)
        Me.PanelPrPerQ.Controls.Add(Me.pChiudiX)
        Me.PanelPrPerQ.Controls.Add(Me.pSel06)
        Me.PanelPrPerQ.Controls.Add(Me.pSel05)
        Me.PanelPrPerQ.Controls.Add(Me.pSel04)
        Me.PanelPrPerQ.Controls.Add(Me.pSel03)
        Me.PanelPrPerQ.Controls.Add(Me.pSel02)
        Me.PanelPrPerQ.Controls.Add(Me.pSel01)
        Me.PanelPrPerQ.Controls.Add(Me.Label7)
        Me.PanelPrPerQ.Controls.Add(Me.Q06List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ06List)
        Me.PanelPrPerQ.Controls.Add(Me.Q05List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ05List)
        Me.PanelPrPerQ.Controls.Add(Me.Q04List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ04List)
        Me.PanelPrPerQ.Controls.Add(Me.Q03List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ03List)
        Me.PanelPrPerQ.Controls.Add(Me.Q02List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ02List)
        Me.PanelPrPerQ.Controls.Add(Me.Q01List)
        Me.PanelPrPerQ.Controls.Add(Me.PrezzoQ01List)
        Me.PanelPrPerQ.Controls.Add(Me.Label8)
        Me.PanelPrPerQ.Controls.Add(Me.Label6)
        Me.PanelPrPerQ.Location = New System.Drawing.Point(287, 209)
        Me.PanelPrPerQ.Name = "PanelPrPerQ"
        Me.PanelPrPerQ.Size = New System.Drawing.Size(244, 141)
        Me.PanelPrPerQ.TabIndex = 747
        '
        'pSel10
        '
        Me.pSel10.Location = New System.Drawing.Point(145, 231)
        Me.pSel10.Name = "pSel10"
        Me.pSel10.Size = New System.Drawing.Size(62, 22)
        Me.pSel10.TabIndex = 728
        Me.pSel10.Text = "seleziona"
        Me.pSel10.UseVisualStyleBackColor = true
        '
        'Q10List
        '
        Me.Q10List.BackColor = System.Drawing.Color.Transparent
        Me.Q10List.Enabled = false
        Me.Q10List.Location = New System.Drawing.Point(10, 230)
        Me.Q10List.Name = "Q10List"
        Me.Q10List.Size = New System.Drawing.Size(50, 23)
        Me.Q10List.TabIndex = 727
        Me.Q10List.Value = ""
        Me.Q10List.zAllineaDx = false
        Me.Q10List.zCaption = "Q10List"
        Me.Q10List.zColoreBlu = false
        Me.Q10List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q10List.zLunLabel = 0
        Me.Q10List.zMaiuscolo = false
        Me.Q10List.zMaxDecimali = 0
        Me.Q10List.zMaxLength = 32767
        Me.Q10List.zMultiLine = false
        Me.Q10List.zNomeCampoField = "Prezzo"
        Me.Q10List.zNumDecimali = 0
        Me.Q10List.zPriorita = 0
        Me.Q10List.zRsData = "TaRigaListino"
        Me.Q10List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q10List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ10List
        '
        Me.PrezzoQ10List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ10List.Enabled = false
        Me.PrezzoQ10List.Location = New System.Drawing.Point(71, 230)
        Me.PrezzoQ10List.Name = "PrezzoQ10List"
        Me.PrezzoQ10List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ10List.TabIndex = 726
        Me.PrezzoQ10List.Value = ""
        Me.PrezzoQ10List.zAllineaDx = false
        Me.PrezzoQ10List.zCaption = "PrezzoQ10List"
        Me.PrezzoQ10List.zColoreBlu = false
        Me.PrezzoQ10List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ10List.zLunLabel = 0
        Me.PrezzoQ10List.zMaiuscolo = false
        Me.PrezzoQ10List.zMaxDecimali = 3
        Me.PrezzoQ10List.zMaxLength = 32767
        Me.PrezzoQ10List.zMultiLine = false
        Me.PrezzoQ10List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ10List.zNumDecimali = 0
        Me.PrezzoQ10List.zPriorita = 0
        Me.PrezzoQ10List.zRsData = "TaRigaListino"
        Me.PrezzoQ10List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ10List.zToolTipDescrizione = Nothing
        '
        'pSel09
        '
        Me.pSel09.Location = New System.Drawing.Point(145, 210)
        Me.pSel09.Name = "pSel09"
        Me.pSel09.Size = New System.Drawing.Size(62, 22)
        Me.pSel09.TabIndex = 725
        Me.pSel09.Text = "seleziona"
        Me.pSel09.UseVisualStyleBackColor = true
        '
        'Q09List
        '
        Me.Q09List.BackColor = System.Drawing.Color.Transparent
        Me.Q09List.Enabled = false
        Me.Q09List.Location = New System.Drawing.Point(10, 209)
        Me.Q09List.Name = "Q09List"
        Me.Q09List.Size = New System.Drawing.Size(50, 23)
        Me.Q09List.TabIndex = 724
        Me.Q09List.Value = ""
        Me.Q09List.zAllineaDx = false
        Me.Q09List.zCaption = "Q09List"
        Me.Q09List.zColoreBlu = false
        Me.Q09List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q09List.zLunLabel = 0
        Me.Q09List.zMaiuscolo = false
        Me.Q09List.zMaxDecimali = 0
        Me.Q09List.zMaxLength = 32767
        Me.Q09List.zMultiLine = false
        Me.Q09List.zNomeCampoField = "Prezzo"
        Me.Q09List.zNumDecimali = 0
        Me.Q09List.zPriorita = 0
        Me.Q09List.zRsData = "TaRigaListino"
        Me.Q09List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q09List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ09List
        '
        Me.PrezzoQ09List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ09List.Enabled = false
        Me.PrezzoQ09List.Location = New System.Drawing.Point(71, 209)
        Me.PrezzoQ09List.Name = "PrezzoQ09List"
        Me.PrezzoQ09List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ09List.TabIndex = 723
        Me.PrezzoQ09List.Value = ""
        Me.PrezzoQ09List.zAllineaDx = false
        Me.PrezzoQ09List.zCaption = "PrezzoQ09List"
        Me.PrezzoQ09List.zColoreBlu = false
        Me.PrezzoQ09List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ09List.zLunLabel = 0
        Me.PrezzoQ09List.zMaiuscolo = false
        Me.PrezzoQ09List.zMaxDecimali = 3
        Me.PrezzoQ09List.zMaxLength = 32767
        Me.PrezzoQ09List.zMultiLine = false
        Me.PrezzoQ09List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ09List.zNumDecimali = 0
        Me.PrezzoQ09List.zPriorita = 0
        Me.PrezzoQ09List.zRsData = "TaRigaListino"
        Me.PrezzoQ09List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ09List.zToolTipDescrizione = Nothing
        '
        'pSel08
        '
        Me.pSel08.Location = New System.Drawing.Point(145, 188)
        Me.pSel08.Name = "pSel08"
        Me.pSel08.Size = New System.Drawing.Size(62, 22)
        Me.pSel08.TabIndex = 722
        Me.pSel08.Text = "seleziona"
        Me.pSel08.UseVisualStyleBackColor = true
        '
        'Q08List
        '
        Me.Q08List.BackColor = System.Drawing.Color.Transparent
        Me.Q08List.Enabled = false
        Me.Q08List.Location = New System.Drawing.Point(10, 187)
        Me.Q08List.Name = "Q08List"
        Me.Q08List.Size = New System.Drawing.Size(50, 23)
        Me.Q08List.TabIndex = 721
        Me.Q08List.Value = ""
        Me.Q08List.zAllineaDx = false
        Me.Q08List.zCaption = "Q08List"
        Me.Q08List.zColoreBlu = false
        Me.Q08List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q08List.zLunLabel = 0
        Me.Q08List.zMaiuscolo = false
        Me.Q08List.zMaxDecimali = 0
        Me.Q08List.zMaxLength = 32767
        Me.Q08List.zMultiLine = false
        Me.Q08List.zNomeCampoField = "Prezzo"
        Me.Q08List.zNumDecimali = 0
        Me.Q08List.zPriorita = 0
        Me.Q08List.zRsData = "TaRigaListino"
        Me.Q08List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q08List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ08List
        '
        Me.PrezzoQ08List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ08List.Enabled = false
        Me.PrezzoQ08List.Location = New System.Drawing.Point(71, 187)
        Me.PrezzoQ08List.Name = "PrezzoQ08List"
        Me.PrezzoQ08List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ08List.TabIndex = 720
        Me.PrezzoQ08List.Value = ""
        Me.PrezzoQ08List.zAllineaDx = false
        Me.PrezzoQ08List.zCaption = "PrezzoQ08List"
        Me.PrezzoQ08List.zColoreBlu = false
        Me.PrezzoQ08List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ08List.zLunLabel = 0
        Me.PrezzoQ08List.zMaiuscolo = false
        Me.PrezzoQ08List.zMaxDecimali = 3
        Me.PrezzoQ08List.zMaxLength = 32767
        Me.PrezzoQ08List.zMultiLine = false
        Me.PrezzoQ08List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ08List.zNumDecimali = 0
        Me.PrezzoQ08List.zPriorita = 0
        Me.PrezzoQ08List.zRsData = "TaRigaListino"
        Me.PrezzoQ08List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ08List.zToolTipDescrizione = Nothing
        '
        'pSel07
        '
        Me.pSel07.Location = New System.Drawing.Point(145, 167)
        Me.pSel07.Name = "pSel07"
        Me.pSel07.Size = New System.Drawing.Size(62, 22)
        Me.pSel07.TabIndex = 719
        Me.pSel07.Text = "seleziona"
        Me.pSel07.UseVisualStyleBackColor = true
        '
        'Q07List
        '
        Me.Q07List.BackColor = System.Drawing.Color.Transparent
        Me.Q07List.Enabled = false
        Me.Q07List.Location = New System.Drawing.Point(10, 166)
        Me.Q07List.Name = "Q07List"
        Me.Q07List.Size = New System.Drawing.Size(50, 23)
        Me.Q07List.TabIndex = 718
        Me.Q07List.Value = ""
        Me.Q07List.zAllineaDx = false
        Me.Q07List.zCaption = "Q07List"
        Me.Q07List.zColoreBlu = false
        Me.Q07List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q07List.zLunLabel = 0
        Me.Q07List.zMaiuscolo = false
        Me.Q07List.zMaxDecimali = 0
        Me.Q07List.zMaxLength = 32767
        Me.Q07List.zMultiLine = false
        Me.Q07List.zNomeCampoField = "Prezzo"
        Me.Q07List.zNumDecimali = 0
        Me.Q07List.zPriorita = 0
        Me.Q07List.zRsData = "TaRigaListino"
        Me.Q07List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q07List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ07List
        '
        Me.PrezzoQ07List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ07List.Enabled = false
        Me.PrezzoQ07List.Location = New System.Drawing.Point(71, 166)
        Me.PrezzoQ07List.Name = "PrezzoQ07List"
        Me.PrezzoQ07List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ07List.TabIndex = 717
        Me.PrezzoQ07List.Value = ""
        Me.PrezzoQ07List.zAllineaDx = false
        Me.PrezzoQ07List.zCaption = "PrezzoQ07List"
        Me.PrezzoQ07List.zColoreBlu = false
        Me.PrezzoQ07List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ07List.zLunLabel = 0
        Me.PrezzoQ07List.zMaiuscolo = false
        Me.PrezzoQ07List.zMaxDecimali = 3
        Me.PrezzoQ07List.zMaxLength = 32767
        Me.PrezzoQ07List.zMultiLine = false
        Me.PrezzoQ07List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ07List.zNumDecimali = 0
        Me.PrezzoQ07List.zPriorita = 0
        Me.PrezzoQ07List.zRsData = "TaRigaListino"
        Me.PrezzoQ07List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ07List.zToolTipDescrizione = Nothing
        '
        'IdOrd_r
        '
        Me.IdOrd_r.AutoSize = true
        Me.IdOrd_r.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!)
        Me.IdOrd_r.Location = New System.Drawing.Point(164, 20)
        Me.IdOrd_r.Name = "IdOrd_r"
        Me.IdOrd_r.Size = New System.Drawing.Size(42, 13)
        Me.IdOrd_r.TabIndex = 716
        Me.IdOrd_r.Text = "IdOrd_r"
        Me.IdOrd_r.zDimensione = BrariZa.Varie.Dimensioni.Supersmall
        '
        'pChiudiX
        '
        Me.pChiudiX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.pChiudiX.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiX.Location = New System.Drawing.Point(202, 0)
        Me.pChiudiX.Name = "pChiudiX"
        Me.pChiudiX.Size = New System.Drawing.Size(20, 19)
        Me.pChiudiX.TabIndex = 715
        Me.pChiudiX.Text = "X"
        Me.pChiudiX.UseVisualStyleBackColor = true
        '
        'pSel06
        '
        Me.pSel06.Location = New System.Drawing.Point(145, 146)
        Me.pSel06.Name = "pSel06"
        Me.pSel06.Size = New System.Drawing.Size(62, 22)
        Me.pSel06.TabIndex = 348
        Me.pSel06.Text = "seleziona"
        Me.pSel06.UseVisualStyleBackColor = true
        '
        'pSel05
        '
        Me.pSel05.Location = New System.Drawing.Point(145, 124)
        Me.pSel05.Name = "pSel05"
        Me.pSel05.Size = New System.Drawing.Size(62, 22)
        Me.pSel05.TabIndex = 347
        Me.pSel05.Text = "seleziona"
        Me.pSel05.UseVisualStyleBackColor = true
        '
        'pSel04
        '
        Me.pSel04.Location = New System.Drawing.Point(145, 102)
        Me.pSel04.Name = "pSel04"
        Me.pSel04.Size = New System.Drawing.Size(62, 22)
        Me.pSel04.TabIndex = 346
        Me.pSel04.Text = "seleziona"
        Me.pSel04.UseVisualStyleBackColor = true
        '
        'pSel03
        '
        Me.pSel03.Location = New System.Drawing.Point(145, 79)
        Me.pSel03.Name = "pSel03"
        Me.pSel03.Size = New System.Drawing.Size(62, 22)
        Me.pSel03.TabIndex = 345
        Me.pSel03.Text = "seleziona"
        Me.pSel03.UseVisualStyleBackColor = true
        '
        'pSel02
        '
        Me.pSel02.Location = New System.Drawing.Point(145, 57)
        Me.pSel02.Name = "pSel02"
        Me.pSel02.Size = New System.Drawing.Size(62, 22)
        Me.pSel02.TabIndex = 344
        Me.pSel02.Text = "seleziona"
        Me.pSel02.UseVisualStyleBackColor = true
        '
        'pSel01
        '
        Me.pSel01.Location = New System.Drawing.Point(145, 35)
        Me.pSel01.Name = "pSel01"
        Me.pSel01.Size = New System.Drawing.Size(62, 22)
        Me.pSel01.TabIndex = 343
        Me.pSel01.Text = "seleziona"
        Me.pSel01.UseVisualStyleBackColor = true
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!)
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 13)
        Me.Label7.TabIndex = 341
        Me.Label7.Text = "prezzi per quantità XXXXXX"
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        '
        'Q06List
        '
        Me.Q06List.BackColor = System.Drawing.Color.Transparent
        Me.Q06List.Enabled = false
        Me.Q06List.Location = New System.Drawing.Point(10, 145)
        Me.Q06List.Name = "Q06List"
        Me.Q06List.Size = New System.Drawing.Size(50, 23)
        Me.Q06List.TabIndex = 340
        Me.Q06List.Value = ""
        Me.Q06List.zAllineaDx = false
        Me.Q06List.zCaption = "Q06List"
        Me.Q06List.zColoreBlu = false
        Me.Q06List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q06List.zLunLabel = 0
        Me.Q06List.zMaiuscolo = false
        Me.Q06List.zMaxDecimali = 0
        Me.Q06List.zMaxLength = 32767
        Me.Q06List.zMultiLine = false
        Me.Q06List.zNomeCampoField = "Prezzo"
        Me.Q06List.zNumDecimali = 0
        Me.Q06List.zPriorita = 0
        Me.Q06List.zRsData = "TaRigaListino"
        Me.Q06List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q06List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ06List
        '
        Me.PrezzoQ06List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ06List.Enabled = false
        Me.PrezzoQ06List.Location = New System.Drawing.Point(71, 145)
        Me.PrezzoQ06List.Name = "PrezzoQ06List"
        Me.PrezzoQ06List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ06List.TabIndex = 339
        Me.PrezzoQ06List.Value = ""
        Me.PrezzoQ06List.zAllineaDx = false
        Me.PrezzoQ06List.zCaption = "PrezzoQ06List"
        Me.PrezzoQ06List.zColoreBlu = false
        Me.PrezzoQ06List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ06List.zLunLabel = 0
        Me.PrezzoQ06List.zMaiuscolo = false
        Me.PrezzoQ06List.zMaxDecimali = 3
        Me.PrezzoQ06List.zMaxLength = 32767
        Me.PrezzoQ06List.zMultiLine = false
        Me.PrezzoQ06List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ06List.zNumDecimali = 0
        Me.PrezzoQ06List.zPriorita = 0
        Me.PrezzoQ06List.zRsData = "TaRigaListino"
        Me.PrezzoQ06List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ06List.zToolTipDescrizione = Nothing
        '
        'Q05List
        '
        Me.Q05List.BackColor = System.Drawing.Color.Transparent
        Me.Q05List.Enabled = false
        Me.Q05List.Location = New System.Drawing.Point(10, 123)
        Me.Q05List.Name = "Q05List"
        Me.Q05List.Size = New System.Drawing.Size(50, 23)
        Me.Q05List.TabIndex = 338
        Me.Q05List.Value = ""
        Me.Q05List.zAllineaDx = false
        Me.Q05List.zCaption = "Q05List"
        Me.Q05List.zColoreBlu = false
        Me.Q05List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q05List.zLunLabel = 0
        Me.Q05List.zMaiuscolo = false
        Me.Q05List.zMaxDecimali = 0
        Me.Q05List.zMaxLength = 32767
        Me.Q05List.zMultiLine = false
        Me.Q05List.zNomeCampoField = "Prezzo"
        Me.Q05List.zNumDecimali = 0
        Me.Q05List.zPriorita = 0
        Me.Q05List.zRsData = "TaRigaListino"
        Me.Q05List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q05List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ05List
        '
        Me.PrezzoQ05List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ05List.Enabled = false
        Me.PrezzoQ05List.Location = New System.Drawing.Point(71, 123)
        Me.PrezzoQ05List.Name = "PrezzoQ05List"
        Me.PrezzoQ05List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ05List.TabIndex = 337
        Me.PrezzoQ05List.Value = ""
        Me.PrezzoQ05List.zAllineaDx = false
        Me.PrezzoQ05List.zCaption = "PrezzoQ05List"
        Me.PrezzoQ05List.zColoreBlu = false
        Me.PrezzoQ05List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ05List.zLunLabel = 0
        Me.PrezzoQ05List.zMaiuscolo = false
        Me.PrezzoQ05List.zMaxDecimali = 3
        Me.PrezzoQ05List.zMaxLength = 32767
        Me.PrezzoQ05List.zMultiLine = false
        Me.PrezzoQ05List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ05List.zNumDecimali = 0
        Me.PrezzoQ05List.zPriorita = 0
        Me.PrezzoQ05List.zRsData = "TaRigaListino"
        Me.PrezzoQ05List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ05List.zToolTipDescrizione = Nothing
        '
        'Q04List
        '
        Me.Q04List.BackColor = System.Drawing.Color.Transparent
        Me.Q04List.Enabled = false
        Me.Q04List.Location = New System.Drawing.Point(10, 101)
        Me.Q04List.Name = "Q04List"
        Me.Q04List.Size = New System.Drawing.Size(50, 23)
        Me.Q04List.TabIndex = 336
        Me.Q04List.Value = ""
        Me.Q04List.zAllineaDx = false
        Me.Q04List.zCaption = "Q04List"
        Me.Q04List.zColoreBlu = false
        Me.Q04List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q04List.zLunLabel = 0
        Me.Q04List.zMaiuscolo = false
        Me.Q04List.zMaxDecimali = 0
        Me.Q04List.zMaxLength = 32767
        Me.Q04List.zMultiLine = false
        Me.Q04List.zNomeCampoField = "Prezzo"
        Me.Q04List.zNumDecimali = 0
        Me.Q04List.zPriorita = 0
        Me.Q04List.zRsData = "TaRigaListino"
        Me.Q04List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q04List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ04List
        '
        Me.PrezzoQ04List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ04List.Enabled = false
        Me.PrezzoQ04List.Location = New System.Drawing.Point(71, 101)
        Me.PrezzoQ04List.Name = "PrezzoQ04List"
        Me.PrezzoQ04List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ04List.TabIndex = 335
        Me.PrezzoQ04List.Value = ""
        Me.PrezzoQ04List.zAllineaDx = false
        Me.PrezzoQ04List.zCaption = "PrezzoQ04List"
        Me.PrezzoQ04List.zColoreBlu = false
        Me.PrezzoQ04List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ04List.zLunLabel = 0
        Me.PrezzoQ04List.zMaiuscolo = false
        Me.PrezzoQ04List.zMaxDecimali = 3
        Me.PrezzoQ04List.zMaxLength = 32767
        Me.PrezzoQ04List.zMultiLine = false
        Me.PrezzoQ04List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ04List.zNumDecimali = 0
        Me.PrezzoQ04List.zPriorita = 0
        Me.PrezzoQ04List.zRsData = "TaRigaListino"
        Me.PrezzoQ04List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ04List.zToolTipDescrizione = Nothing
        '
        'Q03List
        '
        Me.Q03List.BackColor = System.Drawing.Color.Transparent
        Me.Q03List.Enabled = false
        Me.Q03List.Location = New System.Drawing.Point(10, 79)
        Me.Q03List.Name = "Q03List"
        Me.Q03List.Size = New System.Drawing.Size(50, 23)
        Me.Q03List.TabIndex = 334
        Me.Q03List.Value = ""
        Me.Q03List.zAllineaDx = false
        Me.Q03List.zCaption = "Q03List"
        Me.Q03List.zColoreBlu = false
        Me.Q03List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q03List.zLunLabel = 0
        Me.Q03List.zMaiuscolo = false
        Me.Q03List.zMaxDecimali = 0
        Me.Q03List.zMaxLength = 32767
        Me.Q03List.zMultiLine = false
        Me.Q03List.zNomeCampoField = "Prezzo"
        Me.Q03List.zNumDecimali = 0
        Me.Q03List.zPriorita = 0
        Me.Q03List.zRsData = "TaRigaListino"
        Me.Q03List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q03List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ03List
        '
        Me.PrezzoQ03List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ03List.Enabled = false
        Me.PrezzoQ03List.Location = New System.Drawing.Point(71, 79)
        Me.PrezzoQ03List.Name = "PrezzoQ03List"
        Me.PrezzoQ03List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ03List.TabIndex = 333
        Me.PrezzoQ03List.Value = ""
        Me.PrezzoQ03List.zAllineaDx = false
        Me.PrezzoQ03List.zCaption = "PrezzoQ03List"
        Me.PrezzoQ03List.zColoreBlu = false
        Me.PrezzoQ03List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ03List.zLunLabel = 0
        Me.PrezzoQ03List.zMaiuscolo = false
        Me.PrezzoQ03List.zMaxDecimali = 3
        Me.PrezzoQ03List.zMaxLength = 32767
        Me.PrezzoQ03List.zMultiLine = false
        Me.PrezzoQ03List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ03List.zNumDecimali = 0
        Me.PrezzoQ03List.zPriorita = 0
        Me.PrezzoQ03List.zRsData = "TaRigaListino"
        Me.PrezzoQ03List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ03List.zToolTipDescrizione = Nothing
        '
        'Q02List
        '
        Me.Q02List.BackColor = System.Drawing.Color.Transparent
        Me.Q02List.Enabled = false
        Me.Q02List.Location = New System.Drawing.Point(10, 57)
        Me.Q02List.Name = "Q02List"
        Me.Q02List.Size = New System.Drawing.Size(50, 23)
        Me.Q02List.TabIndex = 332
        Me.Q02List.Value = ""
        Me.Q02List.zAllineaDx = false
        Me.Q02List.zCaption = "Q02List"
        Me.Q02List.zColoreBlu = false
        Me.Q02List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q02List.zLunLabel = 0
        Me.Q02List.zMaiuscolo = false
        Me.Q02List.zMaxDecimali = 0
        Me.Q02List.zMaxLength = 32767
        Me.Q02List.zMultiLine = false
        Me.Q02List.zNomeCampoField = "Prezzo"
        Me.Q02List.zNumDecimali = 0
        Me.Q02List.zPriorita = 0
        Me.Q02List.zRsData = "TaRigaListino"
        Me.Q02List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q02List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ02List
        '
        Me.PrezzoQ02List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ02List.Enabled = false
        Me.PrezzoQ02List.Location = New System.Drawing.Point(71, 57)
        Me.PrezzoQ02List.Name = "PrezzoQ02List"
        Me.PrezzoQ02List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ02List.TabIndex = 331
        Me.PrezzoQ02List.Value = ""
        Me.PrezzoQ02List.zAllineaDx = false
        Me.PrezzoQ02List.zCaption = "PrezzoQ02List"
        Me.PrezzoQ02List.zColoreBlu = false
        Me.PrezzoQ02List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ02List.zLunLabel = 0
        Me.PrezzoQ02List.zMaiuscolo = false
        Me.PrezzoQ02List.zMaxDecimali = 3
        Me.PrezzoQ02List.zMaxLength = 32767
        Me.PrezzoQ02List.zMultiLine = false
        Me.PrezzoQ02List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ02List.zNumDecimali = 0
        Me.PrezzoQ02List.zPriorita = 0
        Me.PrezzoQ02List.zRsData = "TaRigaListino"
        Me.PrezzoQ02List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ02List.zToolTipDescrizione = Nothing
        '
        'Q01List
        '
        Me.Q01List.BackColor = System.Drawing.Color.Transparent
        Me.Q01List.Enabled = false
        Me.Q01List.Location = New System.Drawing.Point(10, 35)
        Me.Q01List.Name = "Q01List"
        Me.Q01List.Size = New System.Drawing.Size(50, 23)
        Me.Q01List.TabIndex = 330
        Me.Q01List.Value = ""
        Me.Q01List.zAllineaDx = false
        Me.Q01List.zCaption = "Q01List"
        Me.Q01List.zColoreBlu = false
        Me.Q01List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.Q01List.zLunLabel = 0
        Me.Q01List.zMaiuscolo = false
        Me.Q01List.zMaxDecimali = 0
        Me.Q01List.zMaxLength = 32767
        Me.Q01List.zMultiLine = false
        Me.Q01List.zNomeCampoField = "Prezzo"
        Me.Q01List.zNumDecimali = 0
        Me.Q01List.zPriorita = 0
        Me.Q01List.zRsData = "TaRigaListino"
        Me.Q01List.zTipo = System.Type.GetType("System.Decimal")
        Me.Q01List.zToolTipDescrizione = Nothing
        '
        'PrezzoQ01List
        '
        Me.PrezzoQ01List.BackColor = System.Drawing.Color.Transparent
        Me.PrezzoQ01List.Enabled = false
        Me.PrezzoQ01List.Location = New System.Drawing.Point(71, 35)
        Me.PrezzoQ01List.Name = "PrezzoQ01List"
        Me.PrezzoQ01List.Size = New System.Drawing.Size(66, 23)
        Me.PrezzoQ01List.TabIndex = 329
        Me.PrezzoQ01List.Value = ""
        Me.PrezzoQ01List.zAllineaDx = false
        Me.PrezzoQ01List.zCaption = "PrezzoQ01List"
        Me.PrezzoQ01List.zColoreBlu = false
        Me.PrezzoQ01List.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.PrezzoQ01List.zLunLabel = 0
        Me.PrezzoQ01List.zMaiuscolo = false
        Me.PrezzoQ01List.zMaxDecimali = 3
        Me.PrezzoQ01List.zMaxLength = 32767
        Me.PrezzoQ01List.zMultiLine = false
        Me.PrezzoQ01List.zNomeCampoField = "Prezzo"
        Me.PrezzoQ01List.zNumDecimali = 0
        Me.PrezzoQ01List.zPriorita = 0
        Me.PrezzoQ01List.zRsData = "TaRigaListino"
        Me.PrezzoQ01List.zTipo = System.Type.GetType("System.Decimal")
        Me.PrezzoQ01List.zToolTipDescrizione = Nothing
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.Label8.Location = New System.Drawing.Point(78, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 15)
        Me.Label8.TabIndex = 328
        Me.Label8.Text = "prezzo"
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!)
        Me.Label6.Location = New System.Drawing.Point(7, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 327
        Me.Label6.Text = "fino a q.tà"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'AcqSc3
        '
        Me.AcqSc3.BackColor = System.Drawing.SystemColors.Control
        Me.AcqSc3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AcqSc3.Location = New System.Drawing.Point(432, 139)
        Me.AcqSc3.Name = "AcqSc3"
        Me.AcqSc3.Size = New System.Drawing.Size(40, 20)
        Me.AcqSc3.TabIndex = 752
        Me.AcqSc3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AcqSc3.zCaption = "Sc%"
        Me.AcqSc3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AcqSc3.ZLarghezza = 40
        Me.AcqSc3.zMaschera = "#,###,##0.00"
        Me.AcqSc3.zNoBordo = false
        '
        'AcqSc2
        '
        Me.AcqSc2.BackColor = System.Drawing.SystemColors.Control
        Me.AcqSc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AcqSc2.Location = New System.Drawing.Point(390, 139)
        Me.AcqSc2.Name = "AcqSc2"
        Me.AcqSc2.Size = New System.Drawing.Size(40, 20)
        Me.AcqSc2.TabIndex = 751
        Me.AcqSc2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AcqSc2.zCaption = "Sc%"
        Me.AcqSc2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AcqSc2.ZLarghezza = 40
        Me.AcqSc2.zMaschera = "#,###,##0.00"
        Me.AcqSc2.zNoBordo = false
        '
        'AcqSc1
        '
        Me.AcqSc1.BackColor = System.Drawing.SystemColors.Control
        Me.AcqSc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AcqSc1.Location = New System.Drawing.Point(348, 139)
        Me.AcqSc1.Name = "AcqSc1"
        Me.AcqSc1.Size = New System.Drawing.Size(40, 20)
        Me.AcqSc1.TabIndex = 749
        Me.AcqSc1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AcqSc1.zCaption = "Sc%"
        Me.AcqSc1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AcqSc1.ZLarghezza = 40
        Me.AcqSc1.zMaschera = "#,###,##0.00"
        Me.AcqSc1.zNoBordo = false
        '
        'AcqPrezzo
        '
        Me.AcqPrezzo.BackColor = System.Drawing.SystemColors.Control
        Me.AcqPrezzo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AcqPrezzo.Location = New System.Drawing.Point(265, 139)
        Me.AcqPrezzo.Name = "AcqPrezzo"
        Me.AcqPrezzo.Size = New System.Drawing.Size(80, 20)
        Me.AcqPrezzo.TabIndex = 748
        Me.AcqPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AcqPrezzo.zCaption = "Prezzo"
        Me.AcqPrezzo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.AcqPrezzo.ZLarghezza = 80
        Me.AcqPrezzo.zMaschera = "#,###,##0.00"
        Me.AcqPrezzo.zNoBordo = false
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
        Me.Label9.Location = New System.Drawing.Point(16, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 17)
        Me.Label9.TabIndex = 750
        Me.Label9.Text = "Costo e sconti in anagrafica prodotto"
        Me.Label9.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'VisualizzaPrezzi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 441)
        Me.Controls.Add(Me.AcqSc3)
        Me.Controls.Add(Me.AcqSc2)
        Me.Controls.Add(Me.AcqSc1)
        Me.Controls.Add(Me.AcqPrezzo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PanelPrPerQ)
        Me.Controls.Add(Me.PAggiorna)
        Me.Controls.Add(Me.LabelDocumento)
        Me.Controls.Add(Me.LabelPrezzoDa)
        Me.Controls.Add(Me.ListinoCliFor)
        Me.Controls.Add(Me.Sc3CliFor)
        Me.Controls.Add(Me.Sc2CliFor)
        Me.Controls.Add(Me.Sc1CliFor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Sc3)
        Me.Controls.Add(Me.Sc2)
        Me.Controls.Add(Me.Sc1)
        Me.Controls.Add(Me.Prezzo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelDatiProdotto)
        Me.Controls.Add(Me.LabelDatiCliente)
        Me.Controls.Add(Me.PanelSituazioneMagazzino)
        Me.Controls.Add(Me.GrigliaListini_r)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "VisualizzaPrezzi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "visualizza/seleziona prezzi - visualizza situazione magazzino"
        Me.PanelSituazioneMagazzino.ResumeLayout(false)
        Me.PanelSituazioneMagazzino.PerformLayout
        Me.PanelPrPerQ.ResumeLayout(false)
        Me.PanelPrPerQ.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents PAggiorna As BrariZa.Bottone
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents OrdinatoFornitori As BrariZa.McTotali
    Friend WithEvents OrdinatoClienti As BrariZa.McTotali
    Friend WithEvents Disponibile As BrariZa.McTotali
    Friend WithEvents CostoUltimo As BrariZa.McTotali
    Friend WithEvents CostoMedio As BrariZa.McTotali
    Friend WithEvents Giacenza As BrariZa.McTotali
    Friend WithEvents PrezzoMedio As BrariZa.McTotali
    Friend WithEvents PrezzoUltimo As BrariZa.McTotali
    Friend WithEvents PrezzoUltimoConSconti As BrariZa.Label
    Friend WithEvents CostoUltimoConSconti As BrariZa.Label
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents GrigliaListini_r As BrariZa.GrigliaX
    Friend WithEvents Prezzo As BrariZa.McTotali
    Friend WithEvents Sc1 As BrariZa.McTotali
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents PanelSituazioneMagazzino As System.Windows.Forms.Panel
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Sc3 As BrariZa.McTotali
    Friend WithEvents Sc2 As BrariZa.McTotali
    Friend WithEvents LabelDatiCliente As BrariZa.LabelMultiLine
    Friend WithEvents LabelDatiProdotto As BrariZa.LabelMultiLine
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents Sc3CliFor As BrariZa.McTotali
    Friend WithEvents Sc2CliFor As BrariZa.McTotali
    Friend WithEvents Sc1CliFor As BrariZa.McTotali
    Friend WithEvents ListinoCliFor As BrariZa.Label
    Friend WithEvents LabelPrezzoDa As BrariZa.LabelMultiLine
    Friend WithEvents LabelDocumento As BrariZa.LabelMultiLine
    Friend WithEvents PanelPrPerQ As System.Windows.Forms.Panel
    Friend WithEvents Label7 As BrariZa.Label
    Friend WithEvents Q06List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ06List As BrariZa.iDatiText
    Friend WithEvents Q05List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ05List As BrariZa.iDatiText
    Friend WithEvents Q04List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ04List As BrariZa.iDatiText
    Friend WithEvents Q03List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ03List As BrariZa.iDatiText
    Friend WithEvents Q02List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ02List As BrariZa.iDatiText
    Friend WithEvents Q01List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ01List As BrariZa.iDatiText
    Friend WithEvents Label8 As BrariZa.Label
    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents pSel06 As System.Windows.Forms.Button
    Friend WithEvents pSel05 As System.Windows.Forms.Button
    Friend WithEvents pSel04 As System.Windows.Forms.Button
    Friend WithEvents pSel03 As System.Windows.Forms.Button
    Friend WithEvents pSel02 As System.Windows.Forms.Button
    Friend WithEvents pSel01 As System.Windows.Forms.Button
    Friend WithEvents pChiudiX As System.Windows.Forms.Button
    Friend WithEvents IdOrd_r As BrariZa.Label
    Friend WithEvents pSel10 As System.Windows.Forms.Button
    Friend WithEvents Q10List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ10List As BrariZa.iDatiText
    Friend WithEvents pSel09 As System.Windows.Forms.Button
    Friend WithEvents Q09List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ09List As BrariZa.iDatiText
    Friend WithEvents pSel08 As System.Windows.Forms.Button
    Friend WithEvents Q08List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ08List As BrariZa.iDatiText
    Friend WithEvents pSel07 As System.Windows.Forms.Button
    Friend WithEvents Q07List As BrariZa.iDatiText
    Friend WithEvents PrezzoQ07List As BrariZa.iDatiText
    Friend WithEvents AcqSc3 As BrariZa.McTotali
    Friend WithEvents AcqSc2 As BrariZa.McTotali
    Friend WithEvents AcqSc1 As BrariZa.McTotali
    Friend WithEvents AcqPrezzo As BrariZa.McTotali
    Friend WithEvents Label9 As BrariZa.Label
End Class
