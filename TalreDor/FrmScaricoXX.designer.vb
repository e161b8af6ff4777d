<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmScaricoXX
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmScaricoXX))
        Me.FrameAggiungiProdotto = New BrariZa.Frame
        Me.DtScad = New BrariZa.iDatiText
        Me.Posi = New BrariZa.iDatiText
        Me.Lotto = New BrariZa.iDatiText
        Me.LbUmCodRic = New System.Windows.Forms.Label
        Me.LbGeneraNLotto = New System.Windows.Forms.Label
        Me.Prodotto = New BrariZa.Rt
        Me.PchiudiFrame = New System.Windows.Forms.Button
        Me.Quantita = New BrariZa.iDatiText
        Me.pConfermaProdotto = New System.Windows.Forms.Button
        Me.GrigliaLottiSelezionati = New BrariZa.GrigliaX
        Me.LblUnitaMisura = New System.Windows.Forms.Label
        Me.TotaleScarico = New BrariZa.McTotali
        Me.GrigliaProdottiRicavati = New BrariZa.GrigliaX
        Me.Pconferma = New System.Windows.Forms.Button
        Me.pAggiungiProdotto = New System.Windows.Forms.Button
        Me.McHelp1 = New BrariZa.McHelp
        Me.CodiceDaScaricare = New BrariZa.Rt
        Me.GrigliaSelezLotti = New BrariZa.GrigliaX
        Me.FrameAggiungiProdotto.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameAggiungiProdotto
        '
        Me.FrameAggiungiProdotto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameAggiungiProdotto.Controls.Add(Me.DtScad)
        Me.FrameAggiungiProdotto.Controls.Add(Me.Posi)
        Me.FrameAggiungiProdotto.Controls.Add(Me.Lotto)
        Me.FrameAggiungiProdotto.Controls.Add(Me.LbUmCodRic)
        Me.FrameAggiungiProdotto.Controls.Add(Me.LbGeneraNLotto)
        Me.FrameAggiungiProdotto.Controls.Add(Me.Prodotto)
        Me.FrameAggiungiProdotto.Controls.Add(Me.PchiudiFrame)
        Me.FrameAggiungiProdotto.Controls.Add(Me.Quantita)
        Me.FrameAggiungiProdotto.Controls.Add(Me.pConfermaProdotto)
        Me.FrameAggiungiProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAggiungiProdotto.Location = New System.Drawing.Point(54, 273)
        Me.FrameAggiungiProdotto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAggiungiProdotto.Name = "FrameAggiungiProdotto"
        Me.FrameAggiungiProdotto.Size = New System.Drawing.Size(644, 123)
        Me.FrameAggiungiProdotto.TabIndex = 744
        Me.FrameAggiungiProdotto.Visible = False
        Me.FrameAggiungiProdotto.zCaption = "Prodotto ricavato"
        Me.FrameAggiungiProdotto.zColore = System.Drawing.Color.Transparent
        Me.FrameAggiungiProdotto.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameAggiungiProdotto.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameAggiungiProdotto.zSpessoreBordo = 1
        Me.FrameAggiungiProdotto.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameAggiungiProdotto.zTred = False
        '
        'DtScad
        '
        Me.DtScad.BackColor = System.Drawing.Color.Transparent
        Me.DtScad.Location = New System.Drawing.Point(8, 97)
        Me.DtScad.Name = "DtScad"
        Me.DtScad.Size = New System.Drawing.Size(188, 23)
        Me.DtScad.TabIndex = 747
        Me.DtScad.Value = ""
        Me.DtScad.zAllineaDx = False
        Me.DtScad.zCaption = "data scad."
        Me.DtScad.zColoreBlu = False
        Me.DtScad.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.DtScad.zLunLabel = 130
        Me.DtScad.zMaiuscolo = True
        Me.DtScad.zMaxDecimali = -1
        Me.DtScad.zMaxLength = 32767
        Me.DtScad.zMultiLine = False
        Me.DtScad.zNomeCampoField = ""
        Me.DtScad.zNumDecimali = 0
        Me.DtScad.zPriorita = 0
        Me.DtScad.zRsData = ""
        Me.DtScad.zTipo = GetType(Date)
        Me.DtScad.zToolTipDescrizione = Nothing
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(566, 90)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(75, 18)
        Me.Posi.TabIndex = 745
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = True
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Posi.zLunLabel = 40
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = "posi"
        Me.Posi.zNumDecimali = 0
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = ""
        Me.Posi.zTipo = GetType(Short)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'Lotto
        '
        Me.Lotto.BackColor = System.Drawing.Color.Transparent
        Me.Lotto.Location = New System.Drawing.Point(8, 70)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(210, 23)
        Me.Lotto.TabIndex = 735
        Me.Lotto.Value = ""
        Me.Lotto.zAllineaDx = False
        Me.Lotto.zCaption = "Lotto"
        Me.Lotto.zColoreBlu = False
        Me.Lotto.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.Lotto.zLunLabel = 130
        Me.Lotto.zMaiuscolo = False
        Me.Lotto.zMaxDecimali = 5
        Me.Lotto.zMaxLength = 18
        Me.Lotto.zMultiLine = False
        Me.Lotto.zNomeCampoField = ""
        Me.Lotto.zNumDecimali = 4
        Me.Lotto.zPriorita = 0
        Me.Lotto.zRsData = "TaRigheDB"
        Me.Lotto.zTipo = GetType(String)
        Me.Lotto.zToolTipDescrizione = Nothing
        '
        'LbUmCodRic
        '
        Me.LbUmCodRic.BackColor = System.Drawing.Color.Transparent
        Me.LbUmCodRic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbUmCodRic.Location = New System.Drawing.Point(91, 48)
        Me.LbUmCodRic.Name = "LbUmCodRic"
        Me.LbUmCodRic.Size = New System.Drawing.Size(34, 19)
        Me.LbUmCodRic.TabIndex = 740
        Me.LbUmCodRic.Text = "UM"
        Me.LbUmCodRic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LbGeneraNLotto
        '
        Me.LbGeneraNLotto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LbGeneraNLotto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LbGeneraNLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbGeneraNLotto.ForeColor = System.Drawing.Color.Blue
        Me.LbGeneraNLotto.Location = New System.Drawing.Point(220, 68)
        Me.LbGeneraNLotto.Name = "LbGeneraNLotto"
        Me.LbGeneraNLotto.Size = New System.Drawing.Size(35, 25)
        Me.LbGeneraNLotto.TabIndex = 743
        Me.LbGeneraNLotto.Text = "genera lotto"
        '
        'Prodotto
        '
        Me.Prodotto.BackColor = System.Drawing.Color.Transparent
        Me.Prodotto.Location = New System.Drawing.Point(8, 17)
        Me.Prodotto.Name = "Prodotto"
        Me.Prodotto.Size = New System.Drawing.Size(580, 23)
        Me.Prodotto.TabIndex = 737
        Me.Prodotto.Value = ""
        Me.Prodotto.zAllineaDx = False
        Me.Prodotto.zCaption = "Prodotto ricavato"
        Me.Prodotto.zColoreBlu = False
        Me.Prodotto.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.Prodotto.zEsceAncheSeNonEsiste = False
        Me.Prodotto.zEventoBinocolo = False
        Me.Prodotto.zINIfile = ""
        Me.Prodotto.zLunCod = 90
        Me.Prodotto.zLunLabel = 130
        Me.Prodotto.zMaiuscolo = True
        Me.Prodotto.zMaxLength = 32767
        Me.Prodotto.zNomeCampoDescr = "Descrizione"
        Me.Prodotto.zNomeCampoDescr1 = ""
        Me.Prodotto.zNomeCampoField = ""
        Me.Prodotto.zNomeCampoIngresso = "Cod"
        Me.Prodotto.zObbligatorio = False
        Me.Prodotto.zOrderBy = "Cod"
        Me.Prodotto.zOrdineDescrescente = False
        Me.Prodotto.zPriorita = 0
        Me.Prodotto.zRecordSource = "Select * from zCodiciRiga "
        Me.Prodotto.zRsData = ""
        Me.Prodotto.zSt = Nothing
        Me.Prodotto.zTipo = GetType(String)
        Me.Prodotto.zTitolo = "Anagrafica prodotti"
        Me.Prodotto.zToolTipDescrizione = Nothing
        Me.Prodotto.zTrePt = False
        '
        'PchiudiFrame
        '
        Me.PchiudiFrame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PchiudiFrame.ForeColor = System.Drawing.Color.Blue
        Me.PchiudiFrame.Location = New System.Drawing.Point(619, 10)
        Me.PchiudiFrame.Name = "PchiudiFrame"
        Me.PchiudiFrame.Size = New System.Drawing.Size(22, 23)
        Me.PchiudiFrame.TabIndex = 734
        Me.PchiudiFrame.Text = "X"
        Me.PchiudiFrame.UseVisualStyleBackColor = True
        '
        'Quantita
        '
        Me.Quantita.BackColor = System.Drawing.Color.Transparent
        Me.Quantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Quantita.Location = New System.Drawing.Point(8, 44)
        Me.Quantita.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Quantita.Name = "Quantita"
        Me.Quantita.Size = New System.Drawing.Size(188, 23)
        Me.Quantita.TabIndex = 732
        Me.Quantita.Value = ""
        Me.Quantita.zAllineaDx = False
        Me.Quantita.zCaption = "Quantita"
        Me.Quantita.zColoreBlu = False
        Me.Quantita.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.Quantita.zLunLabel = 130
        Me.Quantita.zMaiuscolo = False
        Me.Quantita.zMaxDecimali = -1
        Me.Quantita.zMaxLength = 32767
        Me.Quantita.zMultiLine = False
        Me.Quantita.zNomeCampoField = Nothing
        Me.Quantita.zNumDecimali = 2
        Me.Quantita.zPriorita = 0
        Me.Quantita.zRsData = ""
        Me.Quantita.zTipo = GetType(Decimal)
        Me.Quantita.zToolTipDescrizione = Nothing
        '
        'pConfermaProdotto
        '
        Me.pConfermaProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pConfermaProdotto.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaProdotto.Location = New System.Drawing.Point(317, 85)
        Me.pConfermaProdotto.Name = "pConfermaProdotto"
        Me.pConfermaProdotto.Size = New System.Drawing.Size(90, 23)
        Me.pConfermaProdotto.TabIndex = 731
        Me.pConfermaProdotto.Text = "Conferma"
        Me.pConfermaProdotto.UseVisualStyleBackColor = True
        '
        'GrigliaLottiSelezionati
        '
        Me.GrigliaLottiSelezionati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.Location = New System.Drawing.Point(487, 82)
        Me.GrigliaLottiSelezionati.Name = "GrigliaLottiSelezionati"
        Me.GrigliaLottiSelezionati.Size = New System.Drawing.Size(231, 66)
        Me.GrigliaLottiSelezionati.TabIndex = 732
        Me.GrigliaLottiSelezionati.Visible = False
        Me.GrigliaLottiSelezionati.zAbilitaCerca = True
        Me.GrigliaLottiSelezionati.zAbilitaFiltra = False
        Me.GrigliaLottiSelezionati.zAdattaColonneAlTitolo = False
        Me.GrigliaLottiSelezionati.zAlternateColor = False
        Me.GrigliaLottiSelezionati.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaLottiSelezionati.zCaption = "Lotti selezionati"
        Me.GrigliaLottiSelezionati.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaLottiSelezionati.zFont = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaLottiSelezionati.zNomeCampoIngresso = Nothing
        Me.GrigliaLottiSelezionati.ZOrderBy = "Lotto"
        Me.GrigliaLottiSelezionati.zOrdineDescrescente = False
        Me.GrigliaLottiSelezionati.ZRecordSource = Nothing
        Me.GrigliaLottiSelezionati.zSelezBluConAspRiga = True
        Me.GrigliaLottiSelezionati.zSpessoreBordo = 0
        Me.GrigliaLottiSelezionati.ZTabTemp = ""
        Me.GrigliaLottiSelezionati.zTred = False
        Me.GrigliaLottiSelezionati.zValoreIniziale = Nothing
        '
        'LblUnitaMisura
        '
        Me.LblUnitaMisura.BackColor = System.Drawing.Color.Transparent
        Me.LblUnitaMisura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitaMisura.Location = New System.Drawing.Point(592, 193)
        Me.LblUnitaMisura.Name = "LblUnitaMisura"
        Me.LblUnitaMisura.Size = New System.Drawing.Size(57, 19)
        Me.LblUnitaMisura.TabIndex = 726
        Me.LblUnitaMisura.Text = "UM"
        Me.LblUnitaMisura.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TotaleScarico
        '
        Me.TotaleScarico.Location = New System.Drawing.Point(488, 192)
        Me.TotaleScarico.Name = "TotaleScarico"
        Me.TotaleScarico.Size = New System.Drawing.Size(240, 20)
        Me.TotaleScarico.TabIndex = 747
        Me.TotaleScarico.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TotaleScarico.zCaption = "Totale scarico"
        Me.TotaleScarico.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.TotaleScarico.ZLarghezza = 240
        Me.TotaleScarico.zMaschera = "#,###,##0.00"
        Me.TotaleScarico.zNoBordo = True
        '
        'GrigliaProdottiRicavati
        '
        Me.GrigliaProdottiRicavati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaProdottiRicavati.Location = New System.Drawing.Point(35, 219)
        Me.GrigliaProdottiRicavati.Name = "GrigliaProdottiRicavati"
        Me.GrigliaProdottiRicavati.Size = New System.Drawing.Size(693, 145)
        Me.GrigliaProdottiRicavati.TabIndex = 746
        Me.GrigliaProdottiRicavati.zAbilitaCerca = True
        Me.GrigliaProdottiRicavati.zAbilitaFiltra = False
        Me.GrigliaProdottiRicavati.zAdattaColonneAlTitolo = False
        Me.GrigliaProdottiRicavati.zAlternateColor = False
        Me.GrigliaProdottiRicavati.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaProdottiRicavati.zCaption = "Prodotti ricavati"
        Me.GrigliaProdottiRicavati.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaProdottiRicavati.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaProdottiRicavati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaProdottiRicavati.zNomeCampoIngresso = Nothing
        Me.GrigliaProdottiRicavati.ZOrderBy = "Posi"
        Me.GrigliaProdottiRicavati.zOrdineDescrescente = False
        Me.GrigliaProdottiRicavati.ZRecordSource = Nothing
        Me.GrigliaProdottiRicavati.zSelezBluConAspRiga = True
        Me.GrigliaProdottiRicavati.zSpessoreBordo = 0
        Me.GrigliaProdottiRicavati.ZTabTemp = ""
        Me.GrigliaProdottiRicavati.zTred = False
        Me.GrigliaProdottiRicavati.zValoreIniziale = Nothing
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.ForeColor = System.Drawing.Color.Blue
        Me.Pconferma.Location = New System.Drawing.Point(234, 428)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(227, 32)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'pAggiungiProdotto
        '
        Me.pAggiungiProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAggiungiProdotto.ForeColor = System.Drawing.Color.Blue
        Me.pAggiungiProdotto.Location = New System.Drawing.Point(35, 370)
        Me.pAggiungiProdotto.Name = "pAggiungiProdotto"
        Me.pAggiungiProdotto.Size = New System.Drawing.Size(187, 26)
        Me.pAggiungiProdotto.TabIndex = 745
        Me.pAggiungiProdotto.Text = "Aggiungi prodotto"
        Me.pAggiungiProdotto.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(7, 2)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(22, 20)
        Me.McHelp1.TabIndex = 339
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = "ScaricoDBlotti.aspx"
        '
        'CodiceDaScaricare
        '
        Me.CodiceDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.CodiceDaScaricare.Location = New System.Drawing.Point(35, 12)
        Me.CodiceDaScaricare.Name = "CodiceDaScaricare"
        Me.CodiceDaScaricare.Size = New System.Drawing.Size(696, 25)
        Me.CodiceDaScaricare.TabIndex = 723
        Me.CodiceDaScaricare.Value = ""
        Me.CodiceDaScaricare.zAllineaDx = False
        Me.CodiceDaScaricare.zCaption = "Codice prodotto utilizzato"
        Me.CodiceDaScaricare.zColoreBlu = False
        Me.CodiceDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Personalizzata
        Me.CodiceDaScaricare.zEsceAncheSeNonEsiste = False
        Me.CodiceDaScaricare.zEventoBinocolo = False
        Me.CodiceDaScaricare.zINIfile = ""
        Me.CodiceDaScaricare.zLunCod = 90
        Me.CodiceDaScaricare.zLunLabel = 180
        Me.CodiceDaScaricare.zMaiuscolo = True
        Me.CodiceDaScaricare.zMaxLength = 32767
        Me.CodiceDaScaricare.zNomeCampoDescr = "Descrizione"
        Me.CodiceDaScaricare.zNomeCampoDescr1 = ""
        Me.CodiceDaScaricare.zNomeCampoField = ""
        Me.CodiceDaScaricare.zNomeCampoIngresso = "Cod"
        Me.CodiceDaScaricare.zObbligatorio = False
        Me.CodiceDaScaricare.zOrderBy = "Cod"
        Me.CodiceDaScaricare.zOrdineDescrescente = False
        Me.CodiceDaScaricare.zPriorita = 0
        Me.CodiceDaScaricare.zRecordSource = "Select * from zCodiciRiga WHERE NcomponentiDB<>0"
        Me.CodiceDaScaricare.zRsData = ""
        Me.CodiceDaScaricare.zSt = Nothing
        Me.CodiceDaScaricare.zTipo = GetType(String)
        Me.CodiceDaScaricare.zTitolo = "Anagrafica prodotti"
        Me.CodiceDaScaricare.zToolTipDescrizione = Nothing
        Me.CodiceDaScaricare.zTrePt = False
        '
        'GrigliaSelezLotti
        '
        Me.GrigliaSelezLotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.Location = New System.Drawing.Point(36, 46)
        Me.GrigliaSelezLotti.Name = "GrigliaSelezLotti"
        Me.GrigliaSelezLotti.Size = New System.Drawing.Size(692, 144)
        Me.GrigliaSelezLotti.TabIndex = 727
        Me.GrigliaSelezLotti.zAbilitaCerca = True
        Me.GrigliaSelezLotti.zAbilitaFiltra = False
        Me.GrigliaSelezLotti.zAdattaColonneAlTitolo = False
        Me.GrigliaSelezLotti.zAlternateColor = False
        Me.GrigliaSelezLotti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaSelezLotti.zCaption = "Selezione lotti del prodotto utilizzato"
        Me.GrigliaSelezLotti.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaSelezLotti.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaSelezLotti.zNomeCampoIngresso = Nothing
        Me.GrigliaSelezLotti.ZOrderBy = "Data"
        Me.GrigliaSelezLotti.zOrdineDescrescente = False
        Me.GrigliaSelezLotti.ZRecordSource = Nothing
        Me.GrigliaSelezLotti.zSelezBluConAspRiga = True
        Me.GrigliaSelezLotti.zSpessoreBordo = 0
        Me.GrigliaSelezLotti.ZTabTemp = ""
        Me.GrigliaSelezLotti.zTred = False
        Me.GrigliaSelezLotti.zValoreIniziale = Nothing
        '
        'FrmScaricoXX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(769, 469)
        Me.Controls.Add(Me.GrigliaLottiSelezionati)
        Me.Controls.Add(Me.FrameAggiungiProdotto)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.LblUnitaMisura)
        Me.Controls.Add(Me.TotaleScarico)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.pAggiungiProdotto)
        Me.Controls.Add(Me.GrigliaSelezLotti)
        Me.Controls.Add(Me.GrigliaProdottiRicavati)
        Me.Controls.Add(Me.CodiceDaScaricare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmScaricoXX"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scarico componenti distinta base e carico produzione"
        Me.FrameAggiungiProdotto.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents CodiceDaScaricare As BrariZa.Rt
    Friend WithEvents LblUnitaMisura As System.Windows.Forms.Label
    Friend WithEvents GrigliaSelezLotti As BrariZa.GrigliaX
    Friend WithEvents Lotto As BrariZa.iDatiText
    Friend WithEvents FrameAggiungiProdotto As BrariZa.Frame
    Friend WithEvents LbUmCodRic As System.Windows.Forms.Label
    Friend WithEvents Prodotto As BrariZa.Rt
    Friend WithEvents PchiudiFrame As System.Windows.Forms.Button
    Friend WithEvents Quantita As BrariZa.iDatiText
    Friend WithEvents pConfermaProdotto As System.Windows.Forms.Button
    Friend WithEvents pAggiungiProdotto As System.Windows.Forms.Button
    Friend WithEvents LbGeneraNLotto As System.Windows.Forms.Label
    Friend WithEvents GrigliaLottiSelezionati As BrariZa.GrigliaX
    Friend WithEvents GrigliaProdottiRicavati As BrariZa.GrigliaX
    Friend WithEvents TotaleScarico As BrariZa.McTotali
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents DtScad As BrariZa.iDatiText
End Class
