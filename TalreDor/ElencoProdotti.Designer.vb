<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ElencoProdotti
    Inherits System.Windows.Forms.Form

    'Form annulla il Dispose per pulire l'elenco dei componenti.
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ElencoProdotti))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaProdotto = New BrariZa.Rt()
        Me.AaProdotto = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.pVisualizzaSuGrigliaOld = New BrariZa.Bottone(Me.components)
        Me.SoloCategoriaMag = New BrariZa.Rt()
        Me.OptGiacenza = New System.Windows.Forms.RadioButton()
        Me.OptValorizzazioneAcq = New System.Windows.Forms.RadioButton()
        Me.OptValorizzazioneVend = New System.Windows.Forms.RadioButton()
        Me.SoloFornitore = New BrariZa.Rt()
        Me.PanelAaData = New System.Windows.Forms.Panel()
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.OptDatiAnagrafici = New System.Windows.Forms.RadioButton()
        Me.OptValorizzazioneXAcq = New System.Windows.Forms.RadioButton()
        Me.SoloDiversiDaZero = New BrariZa.iDatiText()
        Me.C_PosMag = New BrariZa.iDatiText()
        Me.C_Barcode = New BrariZa.iDatiText()
        Me.C_AcqPrezzo = New BrariZa.iDatiText()
        Me.C_Prezzo = New BrariZa.iDatiText()
        Me.C_Provv = New BrariZa.iDatiText()
        Me.C_AcqSc1 = New BrariZa.iDatiText()
        Me.C_Sc1 = New BrariZa.iDatiText()
        Me.C_Descrizione = New BrariZa.iDatiText()
        Me.C_Cod = New BrariZa.iDatiText()
        Me.C_Um = New BrariZa.iDatiText()
        Me.C_CodIvaFatture = New BrariZa.iDatiText()
        Me.C_CategoriaMag = New BrariZa.iDatiText()
        Me.C_CfpFatture = New BrariZa.iDatiText()
        Me.C_ContropFatture = New BrariZa.iDatiText()
        Me.C_Fornitore = New BrariZa.iDatiText()
        Me.C_AcqCfpFatture = New BrariZa.iDatiText()
        Me.C_AcqContropFatture = New BrariZa.iDatiText()
        Me.C__Giacenza = New BrariZa.iDatiText()
        Me.C__OrdinatoFor = New BrariZa.iDatiText()
        Me.C__Disponibile = New BrariZa.iDatiText()
        Me.C__OrdinatoCli = New BrariZa.iDatiText()
        Me.C__CostoUltimo = New BrariZa.iDatiText()
        Me.C__CostoMedio = New BrariZa.iDatiText()
        Me.C__PrezzoUltimo = New BrariZa.iDatiText()
        Me.C__PrezzoMedio = New BrariZa.iDatiText()
        Me.C_GestLotti = New BrariZa.iDatiText()
        Me.C_ScrittaLotto = New BrariZa.iDatiText()
        Me.C_GestSN = New BrariZa.iDatiText()
        Me.C_CodValore = New BrariZa.iDatiText()
        Me.C_CodTipo = New BrariZa.iDatiText()
        Me.C_NoMovMag = New BrariZa.iDatiText()
        Me.C_PrezzoCalcolatoInPerc = New BrariZa.iDatiText()
        Me.C_TipoCassa = New BrariZa.iDatiText()
        Me.C_CfpFornitore = New BrariZa.iDatiText()
        Me.pVisualizzaSuGrigliaNew = New BrariZa.Bottone(Me.components)
        Me.pDeselezionaTutto = New System.Windows.Forms.Button()
        Me.C__ValoreCostoUltimo = New BrariZa.iDatiText()
        Me.C__ValoreCostoMedio = New BrariZa.iDatiText()
        Me.C__ValorePrezzoUltimo = New BrariZa.iDatiText()
        Me.C__ValorePrezzoMedio = New BrariZa.iDatiText()
        Me.C_XGiacenza = New BrariZa.iDatiText()
        Me.C_XAcqPrezzo = New BrariZa.iDatiText()
        Me.C__XValoreAcqPrezzo = New BrariZa.iDatiText()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pSelezionaTutto = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.C_PrPrec = New BrariZa.iDatiText()
        Me.C_DatoPers5 = New BrariZa.iDatiText()
        Me.C_DatoPers4 = New BrariZa.iDatiText()
        Me.C_DatoPers3 = New BrariZa.iDatiText()
        Me.C_DatoPers2 = New BrariZa.iDatiText()
        Me.C_DatoPers1 = New BrariZa.iDatiText()
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.PanelAaData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(3, 24)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(244, 20)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "giacenza e valorizzazione fino alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AaData.zLunLabel = 190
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
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(27, 50)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.DaProdotto.TabIndex = 56
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.AaProdotto.Location = New System.Drawing.Point(27, 79)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(538, 23)
        Me.AaProdotto.TabIndex = 70
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.McHelp1.Location = New System.Drawing.Point(6, 6)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(690, 30)
        Me.McHelp1.TabIndex = 71
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = ""
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(91, 68)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 529
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'pVisualizzaSuGrigliaOld
        '
        Me.pVisualizzaSuGrigliaOld.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGrigliaOld.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGrigliaOld.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGrigliaOld.Image = CType(resources.GetObject("pVisualizzaSuGrigliaOld.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGrigliaOld.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGrigliaOld.Location = New System.Drawing.Point(571, 108)
        Me.pVisualizzaSuGrigliaOld.Name = "pVisualizzaSuGrigliaOld"
        Me.pVisualizzaSuGrigliaOld.Size = New System.Drawing.Size(131, 33)
        Me.pVisualizzaSuGrigliaOld.TabIndex = 531
        Me.pVisualizzaSuGrigliaOld.Text = "Conferma"
        Me.pVisualizzaSuGrigliaOld.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGrigliaOld.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGrigliaOld.Visible = False
        Me.pVisualizzaSuGrigliaOld.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pVisualizzaSuGrigliaOld.zTred = False
        '
        'SoloCategoriaMag
        '
        Me.SoloCategoriaMag.BackColor = System.Drawing.Color.Transparent
        Me.SoloCategoriaMag.Location = New System.Drawing.Point(27, 108)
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
        'OptGiacenza
        '
        Me.OptGiacenza.AutoSize = True
        Me.OptGiacenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptGiacenza.Location = New System.Drawing.Point(44, 18)
        Me.OptGiacenza.Name = "OptGiacenza"
        Me.OptGiacenza.Size = New System.Drawing.Size(210, 20)
        Me.OptGiacenza.TabIndex = 718
        Me.OptGiacenza.Text = "Giacenza, ordinato, disponibile"
        Me.OptGiacenza.UseVisualStyleBackColor = True
        '
        'OptValorizzazioneAcq
        '
        Me.OptValorizzazioneAcq.AutoSize = True
        Me.OptValorizzazioneAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValorizzazioneAcq.Location = New System.Drawing.Point(44, 35)
        Me.OptValorizzazioneAcq.Name = "OptValorizzazioneAcq"
        Me.OptValorizzazioneAcq.Size = New System.Drawing.Size(328, 20)
        Me.OptValorizzazioneAcq.TabIndex = 719
        Me.OptValorizzazioneAcq.Text = "Valorizzazione al prezzo di acquisto ultimo e medio"
        Me.OptValorizzazioneAcq.UseVisualStyleBackColor = True
        '
        'OptValorizzazioneVend
        '
        Me.OptValorizzazioneVend.AutoSize = True
        Me.OptValorizzazioneVend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValorizzazioneVend.Location = New System.Drawing.Point(44, 52)
        Me.OptValorizzazioneVend.Name = "OptValorizzazioneVend"
        Me.OptValorizzazioneVend.Size = New System.Drawing.Size(321, 20)
        Me.OptValorizzazioneVend.TabIndex = 721
        Me.OptValorizzazioneVend.Text = "Valorizzazione al prezzo di vendita ultimo e medio"
        Me.OptValorizzazioneVend.UseVisualStyleBackColor = True
        '
        'SoloFornitore
        '
        Me.SoloFornitore.BackColor = System.Drawing.Color.Transparent
        Me.SoloFornitore.Location = New System.Drawing.Point(27, 148)
        Me.SoloFornitore.Name = "SoloFornitore"
        Me.SoloFornitore.Size = New System.Drawing.Size(478, 31)
        Me.SoloFornitore.TabIndex = 722
        Me.SoloFornitore.Value = ""
        Me.SoloFornitore.zAllineaDx = False
        Me.SoloFornitore.zCaption = "Solo fornitore principale"
        Me.SoloFornitore.zColoreBlu = False
        Me.SoloFornitore.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SoloFornitore.zEsceAncheSeNonEsiste = False
        Me.SoloFornitore.zEventoBinocolo = False
        Me.SoloFornitore.zINIfile = ""
        Me.SoloFornitore.zLunCod = 60
        Me.SoloFornitore.zLunLabel = 110
        Me.SoloFornitore.zMaiuscolo = True
        Me.SoloFornitore.zMaxLength = 32767
        Me.SoloFornitore.zNomeCampoDescr = "RagSoc1"
        Me.SoloFornitore.zNomeCampoDescr1 = ""
        Me.SoloFornitore.zNomeCampoField = ""
        Me.SoloFornitore.zNomeCampoIngresso = "Cod"
        Me.SoloFornitore.zObbligatorio = False
        Me.SoloFornitore.zOrderBy = "Cod"
        Me.SoloFornitore.zOrdineDescrescente = False
        Me.SoloFornitore.zPriorita = 0
        Me.SoloFornitore.zRecordSource = "Select * from zAnagrafiche where cfp='F'"
        Me.SoloFornitore.zRsData = ""
        Me.SoloFornitore.zSt = Nothing
        Me.SoloFornitore.zTipo = GetType(String)
        Me.SoloFornitore.zTitolo = "Ricerca"
        Me.SoloFornitore.zToolTipDescrizione = Nothing
        Me.SoloFornitore.zTrePt = False
        '
        'PanelAaData
        '
        Me.PanelAaData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAaData.Controls.Add(Me.DataInizioMovMag)
        Me.PanelAaData.Controls.Add(Me.AaData)
        Me.PanelAaData.Location = New System.Drawing.Point(403, 24)
        Me.PanelAaData.Name = "PanelAaData"
        Me.PanelAaData.Size = New System.Drawing.Size(253, 48)
        Me.PanelAaData.TabIndex = 723
        '
        'DataInizioMovMag
        '
        Me.DataInizioMovMag.BackColor = System.Drawing.Color.Transparent
        Me.DataInizioMovMag.Enabled = False
        Me.DataInizioMovMag.Location = New System.Drawing.Point(3, 2)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(244, 20)
        Me.DataInizioMovMag.TabIndex = 725
        Me.DataInizioMovMag.Value = ""
        Me.DataInizioMovMag.zAllineaDx = False
        Me.DataInizioMovMag.zCaption = "data inizio movimentazione magazzino"
        Me.DataInizioMovMag.zColoreBlu = False
        Me.DataInizioMovMag.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DataInizioMovMag.zLunLabel = 190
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
        'OptDatiAnagrafici
        '
        Me.OptDatiAnagrafici.AutoSize = True
        Me.OptDatiAnagrafici.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDatiAnagrafici.Location = New System.Drawing.Point(44, 1)
        Me.OptDatiAnagrafici.Name = "OptDatiAnagrafici"
        Me.OptDatiAnagrafici.Size = New System.Drawing.Size(112, 20)
        Me.OptDatiAnagrafici.TabIndex = 724
        Me.OptDatiAnagrafici.Text = "Dati anagrafici"
        Me.OptDatiAnagrafici.UseVisualStyleBackColor = True
        '
        'OptValorizzazioneXAcq
        '
        Me.OptValorizzazioneXAcq.AutoSize = True
        Me.OptValorizzazioneXAcq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptValorizzazioneXAcq.Location = New System.Drawing.Point(44, 69)
        Me.OptValorizzazioneXAcq.Name = "OptValorizzazioneXAcq"
        Me.OptValorizzazioneXAcq.Size = New System.Drawing.Size(411, 20)
        Me.OptValorizzazioneXAcq.TabIndex = 725
        Me.OptValorizzazioneXAcq.Text = "Valorizzazione in base al costo ed esistenza digitati in anagrafica"
        Me.OptValorizzazioneXAcq.UseVisualStyleBackColor = True
        '
        'SoloDiversiDaZero
        '
        Me.SoloDiversiDaZero.BackColor = System.Drawing.Color.Transparent
        Me.SoloDiversiDaZero.Location = New System.Drawing.Point(378, 185)
        Me.SoloDiversiDaZero.Name = "SoloDiversiDaZero"
        Me.SoloDiversiDaZero.Size = New System.Drawing.Size(252, 27)
        Me.SoloDiversiDaZero.TabIndex = 726
        Me.SoloDiversiDaZero.Value = ""
        Me.SoloDiversiDaZero.zAllineaDx = False
        Me.SoloDiversiDaZero.zCaption = "solo prodotti con almeno uno dei campi come giacenza, ordinato, prezzo, ecc, dive" & _
    "rso da zero"
        Me.SoloDiversiDaZero.zColoreBlu = False
        Me.SoloDiversiDaZero.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SoloDiversiDaZero.zLunLabel = 100
        Me.SoloDiversiDaZero.zMaiuscolo = False
        Me.SoloDiversiDaZero.zMaxDecimali = -1
        Me.SoloDiversiDaZero.zMaxLength = 32767
        Me.SoloDiversiDaZero.zMultiLine = False
        Me.SoloDiversiDaZero.zNomeCampoField = Nothing
        Me.SoloDiversiDaZero.zNumDecimali = 2
        Me.SoloDiversiDaZero.zPriorita = 0
        Me.SoloDiversiDaZero.zRsData = ""
        Me.SoloDiversiDaZero.zTipo = GetType(Boolean)
        Me.SoloDiversiDaZero.zToolTipDescrizione = Nothing
        '
        'C_PosMag
        '
        Me.C_PosMag.BackColor = System.Drawing.Color.Transparent
        Me.C_PosMag.Location = New System.Drawing.Point(12, 54)
        Me.C_PosMag.Name = "C_PosMag"
        Me.C_PosMag.Size = New System.Drawing.Size(100, 23)
        Me.C_PosMag.TabIndex = 758
        Me.C_PosMag.Tag = "3"
        Me.C_PosMag.Value = ""
        Me.C_PosMag.zAllineaDx = False
        Me.C_PosMag.zCaption = "PosMag"
        Me.C_PosMag.zColoreBlu = False
        Me.C_PosMag.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_PosMag.zLunLabel = 150
        Me.C_PosMag.zMaiuscolo = False
        Me.C_PosMag.zMaxDecimali = -1
        Me.C_PosMag.zMaxLength = 32767
        Me.C_PosMag.zMultiLine = False
        Me.C_PosMag.zNomeCampoField = ""
        Me.C_PosMag.zNumDecimali = 0
        Me.C_PosMag.zPriorita = 0
        Me.C_PosMag.zRsData = ""
        Me.C_PosMag.zTipo = GetType(Boolean)
        Me.C_PosMag.zToolTipDescrizione = Nothing
        '
        'C_Barcode
        '
        Me.C_Barcode.BackColor = System.Drawing.Color.Transparent
        Me.C_Barcode.Location = New System.Drawing.Point(12, 90)
        Me.C_Barcode.Name = "C_Barcode"
        Me.C_Barcode.Size = New System.Drawing.Size(91, 23)
        Me.C_Barcode.TabIndex = 752
        Me.C_Barcode.Tag = "5"
        Me.C_Barcode.Value = ""
        Me.C_Barcode.zAllineaDx = False
        Me.C_Barcode.zCaption = "Barcode"
        Me.C_Barcode.zColoreBlu = False
        Me.C_Barcode.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Barcode.zLunLabel = 150
        Me.C_Barcode.zMaiuscolo = False
        Me.C_Barcode.zMaxDecimali = -1
        Me.C_Barcode.zMaxLength = 32767
        Me.C_Barcode.zMultiLine = False
        Me.C_Barcode.zNomeCampoField = ""
        Me.C_Barcode.zNumDecimali = 0
        Me.C_Barcode.zPriorita = 0
        Me.C_Barcode.zRsData = ""
        Me.C_Barcode.zTipo = GetType(Boolean)
        Me.C_Barcode.zToolTipDescrizione = Nothing
        '
        'C_AcqPrezzo
        '
        Me.C_AcqPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.C_AcqPrezzo.Location = New System.Drawing.Point(158, 113)
        Me.C_AcqPrezzo.Name = "C_AcqPrezzo"
        Me.C_AcqPrezzo.Size = New System.Drawing.Size(105, 23)
        Me.C_AcqPrezzo.TabIndex = 740
        Me.C_AcqPrezzo.Tag = "23"
        Me.C_AcqPrezzo.Value = ""
        Me.C_AcqPrezzo.zAllineaDx = False
        Me.C_AcqPrezzo.zCaption = "Costo acquisto"
        Me.C_AcqPrezzo.zColoreBlu = False
        Me.C_AcqPrezzo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_AcqPrezzo.zLunLabel = 150
        Me.C_AcqPrezzo.zMaiuscolo = False
        Me.C_AcqPrezzo.zMaxDecimali = 5
        Me.C_AcqPrezzo.zMaxLength = 32767
        Me.C_AcqPrezzo.zMultiLine = False
        Me.C_AcqPrezzo.zNomeCampoField = ""
        Me.C_AcqPrezzo.zNumDecimali = 0
        Me.C_AcqPrezzo.zPriorita = 0
        Me.C_AcqPrezzo.zRsData = ""
        Me.C_AcqPrezzo.zTipo = GetType(Boolean)
        Me.C_AcqPrezzo.zToolTipDescrizione = Nothing
        '
        'C_Prezzo
        '
        Me.C_Prezzo.BackColor = System.Drawing.Color.Transparent
        Me.C_Prezzo.Location = New System.Drawing.Point(158, 21)
        Me.C_Prezzo.Name = "C_Prezzo"
        Me.C_Prezzo.Size = New System.Drawing.Size(115, 23)
        Me.C_Prezzo.TabIndex = 741
        Me.C_Prezzo.Tag = "14"
        Me.C_Prezzo.Value = ""
        Me.C_Prezzo.zAllineaDx = False
        Me.C_Prezzo.zCaption = "Prezzo vendita"
        Me.C_Prezzo.zColoreBlu = False
        Me.C_Prezzo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Prezzo.zLunLabel = 150
        Me.C_Prezzo.zMaiuscolo = False
        Me.C_Prezzo.zMaxDecimali = 5
        Me.C_Prezzo.zMaxLength = 32767
        Me.C_Prezzo.zMultiLine = False
        Me.C_Prezzo.zNomeCampoField = ""
        Me.C_Prezzo.zNumDecimali = 0
        Me.C_Prezzo.zPriorita = 0
        Me.C_Prezzo.zRsData = ""
        Me.C_Prezzo.zTipo = GetType(Boolean)
        Me.C_Prezzo.zToolTipDescrizione = Nothing
        '
        'C_Provv
        '
        Me.C_Provv.BackColor = System.Drawing.Color.Transparent
        Me.C_Provv.Location = New System.Drawing.Point(158, 74)
        Me.C_Provv.Name = "C_Provv"
        Me.C_Provv.Size = New System.Drawing.Size(115, 23)
        Me.C_Provv.TabIndex = 750
        Me.C_Provv.Tag = "20"
        Me.C_Provv.Value = ""
        Me.C_Provv.zAllineaDx = False
        Me.C_Provv.zCaption = "Provvigione"
        Me.C_Provv.zColoreBlu = False
        Me.C_Provv.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Provv.zLunLabel = 150
        Me.C_Provv.zMaiuscolo = False
        Me.C_Provv.zMaxDecimali = -1
        Me.C_Provv.zMaxLength = 32767
        Me.C_Provv.zMultiLine = False
        Me.C_Provv.zNomeCampoField = ""
        Me.C_Provv.zNumDecimali = 0
        Me.C_Provv.zPriorita = 0
        Me.C_Provv.zRsData = ""
        Me.C_Provv.zTipo = GetType(Boolean)
        Me.C_Provv.zToolTipDescrizione = Nothing
        '
        'C_AcqSc1
        '
        Me.C_AcqSc1.BackColor = System.Drawing.Color.Transparent
        Me.C_AcqSc1.Location = New System.Drawing.Point(266, 116)
        Me.C_AcqSc1.Name = "C_AcqSc1"
        Me.C_AcqSc1.Size = New System.Drawing.Size(53, 20)
        Me.C_AcqSc1.TabIndex = 742
        Me.C_AcqSc1.Tag = "24"
        Me.C_AcqSc1.Value = ""
        Me.C_AcqSc1.zAllineaDx = False
        Me.C_AcqSc1.zCaption = "Sconto"
        Me.C_AcqSc1.zColoreBlu = False
        Me.C_AcqSc1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_AcqSc1.zLunLabel = 35
        Me.C_AcqSc1.zMaiuscolo = False
        Me.C_AcqSc1.zMaxDecimali = -1
        Me.C_AcqSc1.zMaxLength = 32767
        Me.C_AcqSc1.zMultiLine = False
        Me.C_AcqSc1.zNomeCampoField = ""
        Me.C_AcqSc1.zNumDecimali = 0
        Me.C_AcqSc1.zPriorita = 0
        Me.C_AcqSc1.zRsData = ""
        Me.C_AcqSc1.zTipo = GetType(Boolean)
        Me.C_AcqSc1.zToolTipDescrizione = Nothing
        '
        'C_Sc1
        '
        Me.C_Sc1.BackColor = System.Drawing.Color.Transparent
        Me.C_Sc1.Location = New System.Drawing.Point(264, 23)
        Me.C_Sc1.Name = "C_Sc1"
        Me.C_Sc1.Size = New System.Drawing.Size(53, 20)
        Me.C_Sc1.TabIndex = 743
        Me.C_Sc1.Tag = "15"
        Me.C_Sc1.Value = ""
        Me.C_Sc1.zAllineaDx = False
        Me.C_Sc1.zCaption = "Sconto"
        Me.C_Sc1.zColoreBlu = False
        Me.C_Sc1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_Sc1.zLunLabel = 35
        Me.C_Sc1.zMaiuscolo = False
        Me.C_Sc1.zMaxDecimali = -1
        Me.C_Sc1.zMaxLength = 32767
        Me.C_Sc1.zMultiLine = False
        Me.C_Sc1.zNomeCampoField = ""
        Me.C_Sc1.zNumDecimali = 0
        Me.C_Sc1.zPriorita = 0
        Me.C_Sc1.zRsData = ""
        Me.C_Sc1.zTipo = GetType(Boolean)
        Me.C_Sc1.zToolTipDescrizione = Nothing
        '
        'C_Descrizione
        '
        Me.C_Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.C_Descrizione.Location = New System.Drawing.Point(12, 20)
        Me.C_Descrizione.Name = "C_Descrizione"
        Me.C_Descrizione.Size = New System.Drawing.Size(89, 20)
        Me.C_Descrizione.TabIndex = 738
        Me.C_Descrizione.Tag = "1"
        Me.C_Descrizione.Value = ""
        Me.C_Descrizione.zAllineaDx = False
        Me.C_Descrizione.zCaption = "Descrizione"
        Me.C_Descrizione.zColoreBlu = False
        Me.C_Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Descrizione.zLunLabel = 150
        Me.C_Descrizione.zMaiuscolo = False
        Me.C_Descrizione.zMaxDecimali = -1
        Me.C_Descrizione.zMaxLength = 32767
        Me.C_Descrizione.zMultiLine = True
        Me.C_Descrizione.zNomeCampoField = Nothing
        Me.C_Descrizione.zNumDecimali = 2
        Me.C_Descrizione.zPriorita = 0
        Me.C_Descrizione.zRsData = ""
        Me.C_Descrizione.zTipo = GetType(Boolean)
        Me.C_Descrizione.zToolTipDescrizione = Nothing
        '
        'C_Cod
        '
        Me.C_Cod.BackColor = System.Drawing.Color.Transparent
        Me.C_Cod.Enabled = False
        Me.C_Cod.Location = New System.Drawing.Point(12, 2)
        Me.C_Cod.Name = "C_Cod"
        Me.C_Cod.Size = New System.Drawing.Size(91, 23)
        Me.C_Cod.TabIndex = 737
        Me.C_Cod.Tag = "0"
        Me.C_Cod.Value = ""
        Me.C_Cod.zAllineaDx = False
        Me.C_Cod.zCaption = "Codice"
        Me.C_Cod.zColoreBlu = False
        Me.C_Cod.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Cod.zLunLabel = 150
        Me.C_Cod.zMaiuscolo = True
        Me.C_Cod.zMaxDecimali = -1
        Me.C_Cod.zMaxLength = 32767
        Me.C_Cod.zMultiLine = False
        Me.C_Cod.zNomeCampoField = ""
        Me.C_Cod.zNumDecimali = 0
        Me.C_Cod.zPriorita = 0
        Me.C_Cod.zRsData = ""
        Me.C_Cod.zTipo = GetType(Boolean)
        Me.C_Cod.zToolTipDescrizione = Nothing
        '
        'C_Um
        '
        Me.C_Um.BackColor = System.Drawing.Color.Transparent
        Me.C_Um.Location = New System.Drawing.Point(12, 36)
        Me.C_Um.Name = "C_Um"
        Me.C_Um.Size = New System.Drawing.Size(91, 23)
        Me.C_Um.TabIndex = 739
        Me.C_Um.Tag = "2"
        Me.C_Um.Value = ""
        Me.C_Um.zAllineaDx = False
        Me.C_Um.zCaption = "Um"
        Me.C_Um.zColoreBlu = False
        Me.C_Um.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Um.zLunLabel = 150
        Me.C_Um.zMaiuscolo = False
        Me.C_Um.zMaxDecimali = -1
        Me.C_Um.zMaxLength = 32767
        Me.C_Um.zMultiLine = False
        Me.C_Um.zNomeCampoField = ""
        Me.C_Um.zNumDecimali = 0
        Me.C_Um.zPriorita = 0
        Me.C_Um.zRsData = ""
        Me.C_Um.zTipo = GetType(Boolean)
        Me.C_Um.zToolTipDescrizione = Nothing
        '
        'C_CodIvaFatture
        '
        Me.C_CodIvaFatture.BackColor = System.Drawing.Color.Transparent
        Me.C_CodIvaFatture.Location = New System.Drawing.Point(158, 3)
        Me.C_CodIvaFatture.Name = "C_CodIvaFatture"
        Me.C_CodIvaFatture.Size = New System.Drawing.Size(89, 23)
        Me.C_CodIvaFatture.TabIndex = 759
        Me.C_CodIvaFatture.Tag = "13"
        Me.C_CodIvaFatture.Value = ""
        Me.C_CodIvaFatture.zAllineaDx = False
        Me.C_CodIvaFatture.zCaption = "Codice Iva"
        Me.C_CodIvaFatture.zColoreBlu = False
        Me.C_CodIvaFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_CodIvaFatture.zLunLabel = 150
        Me.C_CodIvaFatture.zMaiuscolo = False
        Me.C_CodIvaFatture.zMaxDecimali = -1
        Me.C_CodIvaFatture.zMaxLength = 32767
        Me.C_CodIvaFatture.zMultiLine = False
        Me.C_CodIvaFatture.zNomeCampoField = ""
        Me.C_CodIvaFatture.zNumDecimali = 0
        Me.C_CodIvaFatture.zPriorita = 0
        Me.C_CodIvaFatture.zRsData = ""
        Me.C_CodIvaFatture.zTipo = GetType(Boolean)
        Me.C_CodIvaFatture.zToolTipDescrizione = Nothing
        '
        'C_CategoriaMag
        '
        Me.C_CategoriaMag.BackColor = System.Drawing.Color.Transparent
        Me.C_CategoriaMag.Location = New System.Drawing.Point(12, 72)
        Me.C_CategoriaMag.Name = "C_CategoriaMag"
        Me.C_CategoriaMag.Size = New System.Drawing.Size(89, 23)
        Me.C_CategoriaMag.TabIndex = 760
        Me.C_CategoriaMag.Tag = "4"
        Me.C_CategoriaMag.Value = ""
        Me.C_CategoriaMag.zAllineaDx = False
        Me.C_CategoriaMag.zCaption = "Categoria"
        Me.C_CategoriaMag.zColoreBlu = False
        Me.C_CategoriaMag.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_CategoriaMag.zLunLabel = 150
        Me.C_CategoriaMag.zMaiuscolo = False
        Me.C_CategoriaMag.zMaxDecimali = -1
        Me.C_CategoriaMag.zMaxLength = 32767
        Me.C_CategoriaMag.zMultiLine = False
        Me.C_CategoriaMag.zNomeCampoField = ""
        Me.C_CategoriaMag.zNumDecimali = 0
        Me.C_CategoriaMag.zPriorita = 0
        Me.C_CategoriaMag.zRsData = ""
        Me.C_CategoriaMag.zTipo = GetType(Boolean)
        Me.C_CategoriaMag.zToolTipDescrizione = Nothing
        '
        'C_CfpFatture
        '
        Me.C_CfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.C_CfpFatture.Location = New System.Drawing.Point(145, 56)
        Me.C_CfpFatture.Name = "C_CfpFatture"
        Me.C_CfpFatture.Size = New System.Drawing.Size(16, 23)
        Me.C_CfpFatture.TabIndex = 761
        Me.C_CfpFatture.Tag = "18"
        Me.C_CfpFatture.Value = ""
        Me.C_CfpFatture.Visible = False
        Me.C_CfpFatture.zAllineaDx = False
        Me.C_CfpFatture.zCaption = "CfpFatture"
        Me.C_CfpFatture.zColoreBlu = False
        Me.C_CfpFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_CfpFatture.zLunLabel = 150
        Me.C_CfpFatture.zMaiuscolo = False
        Me.C_CfpFatture.zMaxDecimali = 5
        Me.C_CfpFatture.zMaxLength = 32767
        Me.C_CfpFatture.zMultiLine = False
        Me.C_CfpFatture.zNomeCampoField = ""
        Me.C_CfpFatture.zNumDecimali = 0
        Me.C_CfpFatture.zPriorita = 0
        Me.C_CfpFatture.zRsData = ""
        Me.C_CfpFatture.zTipo = GetType(Boolean)
        Me.C_CfpFatture.zToolTipDescrizione = Nothing
        '
        'C_ContropFatture
        '
        Me.C_ContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.C_ContropFatture.Location = New System.Drawing.Point(159, 56)
        Me.C_ContropFatture.Name = "C_ContropFatture"
        Me.C_ContropFatture.Size = New System.Drawing.Size(93, 23)
        Me.C_ContropFatture.TabIndex = 762
        Me.C_ContropFatture.Tag = "19"
        Me.C_ContropFatture.Value = ""
        Me.C_ContropFatture.zAllineaDx = False
        Me.C_ContropFatture.zCaption = "Conto ricavi"
        Me.C_ContropFatture.zColoreBlu = False
        Me.C_ContropFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_ContropFatture.zLunLabel = 150
        Me.C_ContropFatture.zMaiuscolo = False
        Me.C_ContropFatture.zMaxDecimali = 5
        Me.C_ContropFatture.zMaxLength = 32767
        Me.C_ContropFatture.zMultiLine = False
        Me.C_ContropFatture.zNomeCampoField = ""
        Me.C_ContropFatture.zNumDecimali = 0
        Me.C_ContropFatture.zPriorita = 0
        Me.C_ContropFatture.zRsData = ""
        Me.C_ContropFatture.zTipo = GetType(Boolean)
        Me.C_ContropFatture.zToolTipDescrizione = Nothing
        '
        'C_Fornitore
        '
        Me.C_Fornitore.BackColor = System.Drawing.Color.Transparent
        Me.C_Fornitore.Location = New System.Drawing.Point(159, 94)
        Me.C_Fornitore.Name = "C_Fornitore"
        Me.C_Fornitore.Size = New System.Drawing.Size(136, 23)
        Me.C_Fornitore.TabIndex = 764
        Me.C_Fornitore.Tag = "22"
        Me.C_Fornitore.Value = ""
        Me.C_Fornitore.zAllineaDx = False
        Me.C_Fornitore.zCaption = "Fornitore principale"
        Me.C_Fornitore.zColoreBlu = False
        Me.C_Fornitore.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_Fornitore.zLunLabel = 150
        Me.C_Fornitore.zMaiuscolo = False
        Me.C_Fornitore.zMaxDecimali = -1
        Me.C_Fornitore.zMaxLength = 32767
        Me.C_Fornitore.zMultiLine = False
        Me.C_Fornitore.zNomeCampoField = ""
        Me.C_Fornitore.zNumDecimali = 0
        Me.C_Fornitore.zPriorita = 0
        Me.C_Fornitore.zRsData = ""
        Me.C_Fornitore.zTipo = GetType(Boolean)
        Me.C_Fornitore.zToolTipDescrizione = Nothing
        '
        'C_AcqCfpFatture
        '
        Me.C_AcqCfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.C_AcqCfpFatture.Location = New System.Drawing.Point(145, 131)
        Me.C_AcqCfpFatture.Name = "C_AcqCfpFatture"
        Me.C_AcqCfpFatture.Size = New System.Drawing.Size(16, 23)
        Me.C_AcqCfpFatture.TabIndex = 765
        Me.C_AcqCfpFatture.Tag = "25"
        Me.C_AcqCfpFatture.Value = ""
        Me.C_AcqCfpFatture.Visible = False
        Me.C_AcqCfpFatture.zAllineaDx = False
        Me.C_AcqCfpFatture.zCaption = "AcqCfpFatture"
        Me.C_AcqCfpFatture.zColoreBlu = False
        Me.C_AcqCfpFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_AcqCfpFatture.zLunLabel = 150
        Me.C_AcqCfpFatture.zMaiuscolo = False
        Me.C_AcqCfpFatture.zMaxDecimali = 5
        Me.C_AcqCfpFatture.zMaxLength = 32767
        Me.C_AcqCfpFatture.zMultiLine = False
        Me.C_AcqCfpFatture.zNomeCampoField = ""
        Me.C_AcqCfpFatture.zNumDecimali = 0
        Me.C_AcqCfpFatture.zPriorita = 0
        Me.C_AcqCfpFatture.zRsData = ""
        Me.C_AcqCfpFatture.zTipo = GetType(Boolean)
        Me.C_AcqCfpFatture.zToolTipDescrizione = Nothing
        '
        'C_AcqContropFatture
        '
        Me.C_AcqContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.C_AcqContropFatture.Location = New System.Drawing.Point(159, 131)
        Me.C_AcqContropFatture.Name = "C_AcqContropFatture"
        Me.C_AcqContropFatture.Size = New System.Drawing.Size(91, 23)
        Me.C_AcqContropFatture.TabIndex = 766
        Me.C_AcqContropFatture.Tag = "26"
        Me.C_AcqContropFatture.Value = ""
        Me.C_AcqContropFatture.zAllineaDx = False
        Me.C_AcqContropFatture.zCaption = "Conto costi"
        Me.C_AcqContropFatture.zColoreBlu = False
        Me.C_AcqContropFatture.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_AcqContropFatture.zLunLabel = 150
        Me.C_AcqContropFatture.zMaiuscolo = False
        Me.C_AcqContropFatture.zMaxDecimali = 5
        Me.C_AcqContropFatture.zMaxLength = 32767
        Me.C_AcqContropFatture.zMultiLine = False
        Me.C_AcqContropFatture.zNomeCampoField = ""
        Me.C_AcqContropFatture.zNumDecimali = 0
        Me.C_AcqContropFatture.zPriorita = 0
        Me.C_AcqContropFatture.zRsData = ""
        Me.C_AcqContropFatture.zTipo = GetType(Boolean)
        Me.C_AcqContropFatture.zToolTipDescrizione = Nothing
        '
        'C__Giacenza
        '
        Me.C__Giacenza.BackColor = System.Drawing.Color.Transparent
        Me.C__Giacenza.Location = New System.Drawing.Point(378, 3)
        Me.C__Giacenza.Name = "C__Giacenza"
        Me.C__Giacenza.Size = New System.Drawing.Size(107, 23)
        Me.C__Giacenza.TabIndex = 767
        Me.C__Giacenza.Tag = "27"
        Me.C__Giacenza.Value = ""
        Me.C__Giacenza.zAllineaDx = False
        Me.C__Giacenza.zCaption = "Giacenza"
        Me.C__Giacenza.zColoreBlu = False
        Me.C__Giacenza.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__Giacenza.zLunLabel = 80
        Me.C__Giacenza.zMaiuscolo = False
        Me.C__Giacenza.zMaxDecimali = 5
        Me.C__Giacenza.zMaxLength = 32767
        Me.C__Giacenza.zMultiLine = False
        Me.C__Giacenza.zNomeCampoField = ""
        Me.C__Giacenza.zNumDecimali = 0
        Me.C__Giacenza.zPriorita = 0
        Me.C__Giacenza.zRsData = ""
        Me.C__Giacenza.zTipo = GetType(Boolean)
        Me.C__Giacenza.zToolTipDescrizione = Nothing
        '
        'C__OrdinatoFor
        '
        Me.C__OrdinatoFor.BackColor = System.Drawing.Color.Transparent
        Me.C__OrdinatoFor.Location = New System.Drawing.Point(378, 21)
        Me.C__OrdinatoFor.Name = "C__OrdinatoFor"
        Me.C__OrdinatoFor.Size = New System.Drawing.Size(120, 23)
        Me.C__OrdinatoFor.TabIndex = 768
        Me.C__OrdinatoFor.Tag = "28"
        Me.C__OrdinatoFor.Value = ""
        Me.C__OrdinatoFor.zAllineaDx = False
        Me.C__OrdinatoFor.zCaption = "Ordinato Fornitori"
        Me.C__OrdinatoFor.zColoreBlu = False
        Me.C__OrdinatoFor.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__OrdinatoFor.zLunLabel = 80
        Me.C__OrdinatoFor.zMaiuscolo = False
        Me.C__OrdinatoFor.zMaxDecimali = 5
        Me.C__OrdinatoFor.zMaxLength = 32767
        Me.C__OrdinatoFor.zMultiLine = False
        Me.C__OrdinatoFor.zNomeCampoField = ""
        Me.C__OrdinatoFor.zNumDecimali = 0
        Me.C__OrdinatoFor.zPriorita = 0
        Me.C__OrdinatoFor.zRsData = ""
        Me.C__OrdinatoFor.zTipo = GetType(Boolean)
        Me.C__OrdinatoFor.zToolTipDescrizione = Nothing
        '
        'C__Disponibile
        '
        Me.C__Disponibile.BackColor = System.Drawing.Color.Transparent
        Me.C__Disponibile.Location = New System.Drawing.Point(378, 57)
        Me.C__Disponibile.Name = "C__Disponibile"
        Me.C__Disponibile.Size = New System.Drawing.Size(120, 23)
        Me.C__Disponibile.TabIndex = 769
        Me.C__Disponibile.Tag = "30"
        Me.C__Disponibile.Value = ""
        Me.C__Disponibile.zAllineaDx = False
        Me.C__Disponibile.zCaption = "Disponibile"
        Me.C__Disponibile.zColoreBlu = False
        Me.C__Disponibile.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__Disponibile.zLunLabel = 80
        Me.C__Disponibile.zMaiuscolo = False
        Me.C__Disponibile.zMaxDecimali = 5
        Me.C__Disponibile.zMaxLength = 32767
        Me.C__Disponibile.zMultiLine = False
        Me.C__Disponibile.zNomeCampoField = ""
        Me.C__Disponibile.zNumDecimali = 0
        Me.C__Disponibile.zPriorita = 0
        Me.C__Disponibile.zRsData = ""
        Me.C__Disponibile.zTipo = GetType(Boolean)
        Me.C__Disponibile.zToolTipDescrizione = Nothing
        '
        'C__OrdinatoCli
        '
        Me.C__OrdinatoCli.BackColor = System.Drawing.Color.Transparent
        Me.C__OrdinatoCli.Location = New System.Drawing.Point(378, 39)
        Me.C__OrdinatoCli.Name = "C__OrdinatoCli"
        Me.C__OrdinatoCli.Size = New System.Drawing.Size(120, 23)
        Me.C__OrdinatoCli.TabIndex = 770
        Me.C__OrdinatoCli.Tag = "29"
        Me.C__OrdinatoCli.Value = ""
        Me.C__OrdinatoCli.zAllineaDx = False
        Me.C__OrdinatoCli.zCaption = "Ordinato Clienti"
        Me.C__OrdinatoCli.zColoreBlu = False
        Me.C__OrdinatoCli.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__OrdinatoCli.zLunLabel = 80
        Me.C__OrdinatoCli.zMaiuscolo = False
        Me.C__OrdinatoCli.zMaxDecimali = 5
        Me.C__OrdinatoCli.zMaxLength = 32767
        Me.C__OrdinatoCli.zMultiLine = False
        Me.C__OrdinatoCli.zNomeCampoField = ""
        Me.C__OrdinatoCli.zNumDecimali = 0
        Me.C__OrdinatoCli.zPriorita = 0
        Me.C__OrdinatoCli.zRsData = ""
        Me.C__OrdinatoCli.zTipo = GetType(Boolean)
        Me.C__OrdinatoCli.zToolTipDescrizione = Nothing
        '
        'C__CostoUltimo
        '
        Me.C__CostoUltimo.BackColor = System.Drawing.Color.Transparent
        Me.C__CostoUltimo.Location = New System.Drawing.Point(378, 75)
        Me.C__CostoUltimo.Name = "C__CostoUltimo"
        Me.C__CostoUltimo.Size = New System.Drawing.Size(120, 23)
        Me.C__CostoUltimo.TabIndex = 771
        Me.C__CostoUltimo.Tag = "31"
        Me.C__CostoUltimo.Value = ""
        Me.C__CostoUltimo.zAllineaDx = False
        Me.C__CostoUltimo.zCaption = "CostoUltimo"
        Me.C__CostoUltimo.zColoreBlu = False
        Me.C__CostoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__CostoUltimo.zLunLabel = 80
        Me.C__CostoUltimo.zMaiuscolo = False
        Me.C__CostoUltimo.zMaxDecimali = 5
        Me.C__CostoUltimo.zMaxLength = 32767
        Me.C__CostoUltimo.zMultiLine = False
        Me.C__CostoUltimo.zNomeCampoField = ""
        Me.C__CostoUltimo.zNumDecimali = 0
        Me.C__CostoUltimo.zPriorita = 0
        Me.C__CostoUltimo.zRsData = ""
        Me.C__CostoUltimo.zTipo = GetType(Boolean)
        Me.C__CostoUltimo.zToolTipDescrizione = Nothing
        '
        'C__CostoMedio
        '
        Me.C__CostoMedio.BackColor = System.Drawing.Color.Transparent
        Me.C__CostoMedio.Location = New System.Drawing.Point(378, 93)
        Me.C__CostoMedio.Name = "C__CostoMedio"
        Me.C__CostoMedio.Size = New System.Drawing.Size(120, 23)
        Me.C__CostoMedio.TabIndex = 772
        Me.C__CostoMedio.Tag = "33"
        Me.C__CostoMedio.Value = ""
        Me.C__CostoMedio.zAllineaDx = False
        Me.C__CostoMedio.zCaption = "CostoMedio"
        Me.C__CostoMedio.zColoreBlu = False
        Me.C__CostoMedio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__CostoMedio.zLunLabel = 80
        Me.C__CostoMedio.zMaiuscolo = False
        Me.C__CostoMedio.zMaxDecimali = 5
        Me.C__CostoMedio.zMaxLength = 32767
        Me.C__CostoMedio.zMultiLine = False
        Me.C__CostoMedio.zNomeCampoField = ""
        Me.C__CostoMedio.zNumDecimali = 0
        Me.C__CostoMedio.zPriorita = 0
        Me.C__CostoMedio.zRsData = ""
        Me.C__CostoMedio.zTipo = GetType(Boolean)
        Me.C__CostoMedio.zToolTipDescrizione = Nothing
        '
        'C__PrezzoUltimo
        '
        Me.C__PrezzoUltimo.BackColor = System.Drawing.Color.Transparent
        Me.C__PrezzoUltimo.Location = New System.Drawing.Point(378, 111)
        Me.C__PrezzoUltimo.Name = "C__PrezzoUltimo"
        Me.C__PrezzoUltimo.Size = New System.Drawing.Size(120, 23)
        Me.C__PrezzoUltimo.TabIndex = 773
        Me.C__PrezzoUltimo.Tag = "35"
        Me.C__PrezzoUltimo.Value = ""
        Me.C__PrezzoUltimo.zAllineaDx = False
        Me.C__PrezzoUltimo.zCaption = "PrezzoUltimo"
        Me.C__PrezzoUltimo.zColoreBlu = False
        Me.C__PrezzoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__PrezzoUltimo.zLunLabel = 80
        Me.C__PrezzoUltimo.zMaiuscolo = False
        Me.C__PrezzoUltimo.zMaxDecimali = 5
        Me.C__PrezzoUltimo.zMaxLength = 32767
        Me.C__PrezzoUltimo.zMultiLine = False
        Me.C__PrezzoUltimo.zNomeCampoField = ""
        Me.C__PrezzoUltimo.zNumDecimali = 0
        Me.C__PrezzoUltimo.zPriorita = 0
        Me.C__PrezzoUltimo.zRsData = ""
        Me.C__PrezzoUltimo.zTipo = GetType(Boolean)
        Me.C__PrezzoUltimo.zToolTipDescrizione = Nothing
        '
        'C__PrezzoMedio
        '
        Me.C__PrezzoMedio.BackColor = System.Drawing.Color.Transparent
        Me.C__PrezzoMedio.Location = New System.Drawing.Point(378, 129)
        Me.C__PrezzoMedio.Name = "C__PrezzoMedio"
        Me.C__PrezzoMedio.Size = New System.Drawing.Size(120, 23)
        Me.C__PrezzoMedio.TabIndex = 774
        Me.C__PrezzoMedio.Tag = "37"
        Me.C__PrezzoMedio.Value = ""
        Me.C__PrezzoMedio.zAllineaDx = False
        Me.C__PrezzoMedio.zCaption = "PrezzoMedio"
        Me.C__PrezzoMedio.zColoreBlu = False
        Me.C__PrezzoMedio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__PrezzoMedio.zLunLabel = 80
        Me.C__PrezzoMedio.zMaiuscolo = False
        Me.C__PrezzoMedio.zMaxDecimali = 5
        Me.C__PrezzoMedio.zMaxLength = 32767
        Me.C__PrezzoMedio.zMultiLine = False
        Me.C__PrezzoMedio.zNomeCampoField = ""
        Me.C__PrezzoMedio.zNumDecimali = 0
        Me.C__PrezzoMedio.zPriorita = 0
        Me.C__PrezzoMedio.zRsData = ""
        Me.C__PrezzoMedio.zTipo = GetType(Boolean)
        Me.C__PrezzoMedio.zToolTipDescrizione = Nothing
        '
        'C_GestLotti
        '
        Me.C_GestLotti.BackColor = System.Drawing.Color.Transparent
        Me.C_GestLotti.Location = New System.Drawing.Point(12, 108)
        Me.C_GestLotti.Name = "C_GestLotti"
        Me.C_GestLotti.Size = New System.Drawing.Size(100, 23)
        Me.C_GestLotti.TabIndex = 776
        Me.C_GestLotti.Tag = "6"
        Me.C_GestLotti.Value = ""
        Me.C_GestLotti.zAllineaDx = False
        Me.C_GestLotti.zCaption = "Gestione Lotti"
        Me.C_GestLotti.zColoreBlu = False
        Me.C_GestLotti.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_GestLotti.zLunLabel = 100
        Me.C_GestLotti.zMaiuscolo = False
        Me.C_GestLotti.zMaxDecimali = -1
        Me.C_GestLotti.zMaxLength = 32767
        Me.C_GestLotti.zMultiLine = False
        Me.C_GestLotti.zNomeCampoField = Nothing
        Me.C_GestLotti.zNumDecimali = 2
        Me.C_GestLotti.zPriorita = 0
        Me.C_GestLotti.zRsData = ""
        Me.C_GestLotti.zTipo = GetType(Boolean)
        Me.C_GestLotti.zToolTipDescrizione = Nothing
        '
        'C_ScrittaLotto
        '
        Me.C_ScrittaLotto.BackColor = System.Drawing.Color.Transparent
        Me.C_ScrittaLotto.Location = New System.Drawing.Point(12, 144)
        Me.C_ScrittaLotto.Name = "C_ScrittaLotto"
        Me.C_ScrittaLotto.Size = New System.Drawing.Size(104, 23)
        Me.C_ScrittaLotto.TabIndex = 783
        Me.C_ScrittaLotto.Tag = "8"
        Me.C_ScrittaLotto.Value = ""
        Me.C_ScrittaLotto.zAllineaDx = False
        Me.C_ScrittaLotto.zCaption = "Scritta lotto"
        Me.C_ScrittaLotto.zColoreBlu = False
        Me.C_ScrittaLotto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_ScrittaLotto.zLunLabel = 0
        Me.C_ScrittaLotto.zMaiuscolo = False
        Me.C_ScrittaLotto.zMaxDecimali = -1
        Me.C_ScrittaLotto.zMaxLength = 32767
        Me.C_ScrittaLotto.zMultiLine = False
        Me.C_ScrittaLotto.zNomeCampoField = ""
        Me.C_ScrittaLotto.zNumDecimali = 0
        Me.C_ScrittaLotto.zPriorita = 0
        Me.C_ScrittaLotto.zRsData = ""
        Me.C_ScrittaLotto.zTipo = GetType(Boolean)
        Me.C_ScrittaLotto.zToolTipDescrizione = Nothing
        '
        'C_GestSN
        '
        Me.C_GestSN.BackColor = System.Drawing.Color.Transparent
        Me.C_GestSN.Location = New System.Drawing.Point(12, 126)
        Me.C_GestSN.Name = "C_GestSN"
        Me.C_GestSN.Size = New System.Drawing.Size(98, 23)
        Me.C_GestSN.TabIndex = 782
        Me.C_GestSN.Tag = "7"
        Me.C_GestSN.Value = ""
        Me.C_GestSN.zAllineaDx = False
        Me.C_GestSN.zCaption = "Gest. S/N"
        Me.C_GestSN.zColoreBlu = False
        Me.C_GestSN.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_GestSN.zLunLabel = 100
        Me.C_GestSN.zMaiuscolo = False
        Me.C_GestSN.zMaxDecimali = -1
        Me.C_GestSN.zMaxLength = 32767
        Me.C_GestSN.zMultiLine = False
        Me.C_GestSN.zNomeCampoField = Nothing
        Me.C_GestSN.zNumDecimali = 2
        Me.C_GestSN.zPriorita = 0
        Me.C_GestSN.zRsData = ""
        Me.C_GestSN.zTipo = GetType(Boolean)
        Me.C_GestSN.zToolTipDescrizione = Nothing
        '
        'C_CodValore
        '
        Me.C_CodValore.BackColor = System.Drawing.Color.Transparent
        Me.C_CodValore.Location = New System.Drawing.Point(12, 196)
        Me.C_CodValore.Name = "C_CodValore"
        Me.C_CodValore.Size = New System.Drawing.Size(87, 20)
        Me.C_CodValore.TabIndex = 778
        Me.C_CodValore.Tag = "11"
        Me.C_CodValore.Value = ""
        Me.C_CodValore.zAllineaDx = False
        Me.C_CodValore.zCaption = "CodValore"
        Me.C_CodValore.zColoreBlu = False
        Me.C_CodValore.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_CodValore.zLunLabel = 100
        Me.C_CodValore.zMaiuscolo = False
        Me.C_CodValore.zMaxDecimali = -1
        Me.C_CodValore.zMaxLength = 32767
        Me.C_CodValore.zMultiLine = False
        Me.C_CodValore.zNomeCampoField = ""
        Me.C_CodValore.zNumDecimali = 0
        Me.C_CodValore.zPriorita = 0
        Me.C_CodValore.zRsData = ""
        Me.C_CodValore.zTipo = GetType(Boolean)
        Me.C_CodValore.zToolTipDescrizione = Nothing
        '
        'C_CodTipo
        '
        Me.C_CodTipo.BackColor = System.Drawing.Color.Transparent
        Me.C_CodTipo.Location = New System.Drawing.Point(12, 213)
        Me.C_CodTipo.Name = "C_CodTipo"
        Me.C_CodTipo.Size = New System.Drawing.Size(87, 20)
        Me.C_CodTipo.TabIndex = 777
        Me.C_CodTipo.Tag = "12"
        Me.C_CodTipo.Value = ""
        Me.C_CodTipo.zAllineaDx = False
        Me.C_CodTipo.zCaption = "CodTipo"
        Me.C_CodTipo.zColoreBlu = False
        Me.C_CodTipo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_CodTipo.zLunLabel = 100
        Me.C_CodTipo.zMaiuscolo = False
        Me.C_CodTipo.zMaxDecimali = -1
        Me.C_CodTipo.zMaxLength = 32767
        Me.C_CodTipo.zMultiLine = False
        Me.C_CodTipo.zNomeCampoField = ""
        Me.C_CodTipo.zNumDecimali = 0
        Me.C_CodTipo.zPriorita = 0
        Me.C_CodTipo.zRsData = ""
        Me.C_CodTipo.zTipo = GetType(Boolean)
        Me.C_CodTipo.zToolTipDescrizione = Nothing
        '
        'C_NoMovMag
        '
        Me.C_NoMovMag.BackColor = System.Drawing.Color.Transparent
        Me.C_NoMovMag.Location = New System.Drawing.Point(12, 162)
        Me.C_NoMovMag.Name = "C_NoMovMag"
        Me.C_NoMovMag.Size = New System.Drawing.Size(122, 20)
        Me.C_NoMovMag.TabIndex = 779
        Me.C_NoMovMag.Tag = "9"
        Me.C_NoMovMag.Value = ""
        Me.C_NoMovMag.zAllineaDx = False
        Me.C_NoMovMag.zCaption = "NoMovMag"
        Me.C_NoMovMag.zColoreBlu = False
        Me.C_NoMovMag.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_NoMovMag.zLunLabel = 100
        Me.C_NoMovMag.zMaiuscolo = False
        Me.C_NoMovMag.zMaxDecimali = -1
        Me.C_NoMovMag.zMaxLength = 32767
        Me.C_NoMovMag.zMultiLine = False
        Me.C_NoMovMag.zNomeCampoField = Nothing
        Me.C_NoMovMag.zNumDecimali = 2
        Me.C_NoMovMag.zPriorita = 0
        Me.C_NoMovMag.zRsData = ""
        Me.C_NoMovMag.zTipo = GetType(Boolean)
        Me.C_NoMovMag.zToolTipDescrizione = Nothing
        '
        'C_PrezzoCalcolatoInPerc
        '
        Me.C_PrezzoCalcolatoInPerc.BackColor = System.Drawing.Color.Transparent
        Me.C_PrezzoCalcolatoInPerc.Location = New System.Drawing.Point(158, 39)
        Me.C_PrezzoCalcolatoInPerc.Name = "C_PrezzoCalcolatoInPerc"
        Me.C_PrezzoCalcolatoInPerc.Size = New System.Drawing.Size(147, 20)
        Me.C_PrezzoCalcolatoInPerc.TabIndex = 775
        Me.C_PrezzoCalcolatoInPerc.Tag = "17"
        Me.C_PrezzoCalcolatoInPerc.Value = ""
        Me.C_PrezzoCalcolatoInPerc.zAllineaDx = False
        Me.C_PrezzoCalcolatoInPerc.zCaption = "PrezzoCalcolatoInPerc"
        Me.C_PrezzoCalcolatoInPerc.zColoreBlu = False
        Me.C_PrezzoCalcolatoInPerc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_PrezzoCalcolatoInPerc.zLunLabel = 100
        Me.C_PrezzoCalcolatoInPerc.zMaiuscolo = False
        Me.C_PrezzoCalcolatoInPerc.zMaxDecimali = -1
        Me.C_PrezzoCalcolatoInPerc.zMaxLength = 32767
        Me.C_PrezzoCalcolatoInPerc.zMultiLine = False
        Me.C_PrezzoCalcolatoInPerc.zNomeCampoField = Nothing
        Me.C_PrezzoCalcolatoInPerc.zNumDecimali = 2
        Me.C_PrezzoCalcolatoInPerc.zPriorita = 0
        Me.C_PrezzoCalcolatoInPerc.zRsData = ""
        Me.C_PrezzoCalcolatoInPerc.zTipo = GetType(Boolean)
        Me.C_PrezzoCalcolatoInPerc.zToolTipDescrizione = Nothing
        '
        'C_TipoCassa
        '
        Me.C_TipoCassa.BackColor = System.Drawing.Color.Transparent
        Me.C_TipoCassa.Location = New System.Drawing.Point(12, 179)
        Me.C_TipoCassa.Name = "C_TipoCassa"
        Me.C_TipoCassa.Size = New System.Drawing.Size(87, 20)
        Me.C_TipoCassa.TabIndex = 784
        Me.C_TipoCassa.Tag = "10"
        Me.C_TipoCassa.Value = ""
        Me.C_TipoCassa.zAllineaDx = False
        Me.C_TipoCassa.zCaption = "TipoCassa"
        Me.C_TipoCassa.zColoreBlu = False
        Me.C_TipoCassa.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_TipoCassa.zLunLabel = 0
        Me.C_TipoCassa.zMaiuscolo = False
        Me.C_TipoCassa.zMaxDecimali = -1
        Me.C_TipoCassa.zMaxLength = 32767
        Me.C_TipoCassa.zMultiLine = False
        Me.C_TipoCassa.zNomeCampoField = ""
        Me.C_TipoCassa.zNumDecimali = 0
        Me.C_TipoCassa.zPriorita = 0
        Me.C_TipoCassa.zRsData = ""
        Me.C_TipoCassa.zTipo = GetType(Boolean)
        Me.C_TipoCassa.zToolTipDescrizione = Nothing
        '
        'C_CfpFornitore
        '
        Me.C_CfpFornitore.BackColor = System.Drawing.Color.Transparent
        Me.C_CfpFornitore.Location = New System.Drawing.Point(145, 94)
        Me.C_CfpFornitore.Name = "C_CfpFornitore"
        Me.C_CfpFornitore.Size = New System.Drawing.Size(16, 23)
        Me.C_CfpFornitore.TabIndex = 763
        Me.C_CfpFornitore.Tag = "21"
        Me.C_CfpFornitore.Value = ""
        Me.C_CfpFornitore.Visible = False
        Me.C_CfpFornitore.zAllineaDx = False
        Me.C_CfpFornitore.zCaption = "CfpFornitore"
        Me.C_CfpFornitore.zColoreBlu = False
        Me.C_CfpFornitore.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C_CfpFornitore.zLunLabel = 150
        Me.C_CfpFornitore.zMaiuscolo = False
        Me.C_CfpFornitore.zMaxDecimali = -1
        Me.C_CfpFornitore.zMaxLength = 32767
        Me.C_CfpFornitore.zMultiLine = False
        Me.C_CfpFornitore.zNomeCampoField = ""
        Me.C_CfpFornitore.zNumDecimali = 0
        Me.C_CfpFornitore.zPriorita = 0
        Me.C_CfpFornitore.zRsData = ""
        Me.C_CfpFornitore.zTipo = GetType(Boolean)
        Me.C_CfpFornitore.zToolTipDescrizione = Nothing
        '
        'pVisualizzaSuGrigliaNew
        '
        Me.pVisualizzaSuGrigliaNew.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGrigliaNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGrigliaNew.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGrigliaNew.Image = CType(resources.GetObject("pVisualizzaSuGrigliaNew.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGrigliaNew.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGrigliaNew.Location = New System.Drawing.Point(251, 217)
        Me.pVisualizzaSuGrigliaNew.Name = "pVisualizzaSuGrigliaNew"
        Me.pVisualizzaSuGrigliaNew.Size = New System.Drawing.Size(131, 33)
        Me.pVisualizzaSuGrigliaNew.TabIndex = 785
        Me.pVisualizzaSuGrigliaNew.Text = "Conferma"
        Me.pVisualizzaSuGrigliaNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGrigliaNew.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGrigliaNew.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pVisualizzaSuGrigliaNew.zTred = False
        '
        'pDeselezionaTutto
        '
        Me.pDeselezionaTutto.Location = New System.Drawing.Point(570, 36)
        Me.pDeselezionaTutto.Name = "pDeselezionaTutto"
        Me.pDeselezionaTutto.Size = New System.Drawing.Size(99, 20)
        Me.pDeselezionaTutto.TabIndex = 786
        Me.pDeselezionaTutto.Text = "Deseleziona tutto"
        Me.pDeselezionaTutto.UseVisualStyleBackColor = True
        '
        'C__ValoreCostoUltimo
        '
        Me.C__ValoreCostoUltimo.BackColor = System.Drawing.Color.Transparent
        Me.C__ValoreCostoUltimo.Location = New System.Drawing.Point(481, 75)
        Me.C__ValoreCostoUltimo.Name = "C__ValoreCostoUltimo"
        Me.C__ValoreCostoUltimo.Size = New System.Drawing.Size(67, 23)
        Me.C__ValoreCostoUltimo.TabIndex = 787
        Me.C__ValoreCostoUltimo.Tag = "32"
        Me.C__ValoreCostoUltimo.Value = ""
        Me.C__ValoreCostoUltimo.zAllineaDx = False
        Me.C__ValoreCostoUltimo.zCaption = "Valore1"
        Me.C__ValoreCostoUltimo.zColoreBlu = False
        Me.C__ValoreCostoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__ValoreCostoUltimo.zLunLabel = 80
        Me.C__ValoreCostoUltimo.zMaiuscolo = False
        Me.C__ValoreCostoUltimo.zMaxDecimali = 5
        Me.C__ValoreCostoUltimo.zMaxLength = 32767
        Me.C__ValoreCostoUltimo.zMultiLine = False
        Me.C__ValoreCostoUltimo.zNomeCampoField = ""
        Me.C__ValoreCostoUltimo.zNumDecimali = 0
        Me.C__ValoreCostoUltimo.zPriorita = 0
        Me.C__ValoreCostoUltimo.zRsData = ""
        Me.C__ValoreCostoUltimo.zTipo = GetType(Boolean)
        Me.C__ValoreCostoUltimo.zToolTipDescrizione = Nothing
        '
        'C__ValoreCostoMedio
        '
        Me.C__ValoreCostoMedio.BackColor = System.Drawing.Color.Transparent
        Me.C__ValoreCostoMedio.Location = New System.Drawing.Point(481, 93)
        Me.C__ValoreCostoMedio.Name = "C__ValoreCostoMedio"
        Me.C__ValoreCostoMedio.Size = New System.Drawing.Size(67, 23)
        Me.C__ValoreCostoMedio.TabIndex = 788
        Me.C__ValoreCostoMedio.Tag = "34"
        Me.C__ValoreCostoMedio.Value = ""
        Me.C__ValoreCostoMedio.zAllineaDx = False
        Me.C__ValoreCostoMedio.zCaption = "Valore2"
        Me.C__ValoreCostoMedio.zColoreBlu = False
        Me.C__ValoreCostoMedio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__ValoreCostoMedio.zLunLabel = 80
        Me.C__ValoreCostoMedio.zMaiuscolo = False
        Me.C__ValoreCostoMedio.zMaxDecimali = 5
        Me.C__ValoreCostoMedio.zMaxLength = 32767
        Me.C__ValoreCostoMedio.zMultiLine = False
        Me.C__ValoreCostoMedio.zNomeCampoField = ""
        Me.C__ValoreCostoMedio.zNumDecimali = 0
        Me.C__ValoreCostoMedio.zPriorita = 0
        Me.C__ValoreCostoMedio.zRsData = ""
        Me.C__ValoreCostoMedio.zTipo = GetType(Boolean)
        Me.C__ValoreCostoMedio.zToolTipDescrizione = Nothing
        '
        'C__ValorePrezzoUltimo
        '
        Me.C__ValorePrezzoUltimo.BackColor = System.Drawing.Color.Transparent
        Me.C__ValorePrezzoUltimo.Location = New System.Drawing.Point(481, 111)
        Me.C__ValorePrezzoUltimo.Name = "C__ValorePrezzoUltimo"
        Me.C__ValorePrezzoUltimo.Size = New System.Drawing.Size(67, 23)
        Me.C__ValorePrezzoUltimo.TabIndex = 789
        Me.C__ValorePrezzoUltimo.Tag = "36"
        Me.C__ValorePrezzoUltimo.Value = ""
        Me.C__ValorePrezzoUltimo.zAllineaDx = False
        Me.C__ValorePrezzoUltimo.zCaption = "Valore3"
        Me.C__ValorePrezzoUltimo.zColoreBlu = False
        Me.C__ValorePrezzoUltimo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__ValorePrezzoUltimo.zLunLabel = 80
        Me.C__ValorePrezzoUltimo.zMaiuscolo = False
        Me.C__ValorePrezzoUltimo.zMaxDecimali = 5
        Me.C__ValorePrezzoUltimo.zMaxLength = 32767
        Me.C__ValorePrezzoUltimo.zMultiLine = False
        Me.C__ValorePrezzoUltimo.zNomeCampoField = ""
        Me.C__ValorePrezzoUltimo.zNumDecimali = 0
        Me.C__ValorePrezzoUltimo.zPriorita = 0
        Me.C__ValorePrezzoUltimo.zRsData = ""
        Me.C__ValorePrezzoUltimo.zTipo = GetType(Boolean)
        Me.C__ValorePrezzoUltimo.zToolTipDescrizione = Nothing
        '
        'C__ValorePrezzoMedio
        '
        Me.C__ValorePrezzoMedio.BackColor = System.Drawing.Color.Transparent
        Me.C__ValorePrezzoMedio.Location = New System.Drawing.Point(481, 129)
        Me.C__ValorePrezzoMedio.Name = "C__ValorePrezzoMedio"
        Me.C__ValorePrezzoMedio.Size = New System.Drawing.Size(67, 23)
        Me.C__ValorePrezzoMedio.TabIndex = 790
        Me.C__ValorePrezzoMedio.Tag = "38"
        Me.C__ValorePrezzoMedio.Value = ""
        Me.C__ValorePrezzoMedio.zAllineaDx = False
        Me.C__ValorePrezzoMedio.zCaption = "Valore4"
        Me.C__ValorePrezzoMedio.zColoreBlu = False
        Me.C__ValorePrezzoMedio.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.C__ValorePrezzoMedio.zLunLabel = 80
        Me.C__ValorePrezzoMedio.zMaiuscolo = False
        Me.C__ValorePrezzoMedio.zMaxDecimali = 5
        Me.C__ValorePrezzoMedio.zMaxLength = 32767
        Me.C__ValorePrezzoMedio.zMultiLine = False
        Me.C__ValorePrezzoMedio.zNomeCampoField = ""
        Me.C__ValorePrezzoMedio.zNumDecimali = 0
        Me.C__ValorePrezzoMedio.zPriorita = 0
        Me.C__ValorePrezzoMedio.zRsData = ""
        Me.C__ValorePrezzoMedio.zTipo = GetType(Boolean)
        Me.C__ValorePrezzoMedio.zToolTipDescrizione = Nothing
        '
        'C_XGiacenza
        '
        Me.C_XGiacenza.BackColor = System.Drawing.Color.Transparent
        Me.C_XGiacenza.Location = New System.Drawing.Point(378, 165)
        Me.C_XGiacenza.Name = "C_XGiacenza"
        Me.C_XGiacenza.Size = New System.Drawing.Size(65, 18)
        Me.C_XGiacenza.TabIndex = 791
        Me.C_XGiacenza.Tag = "39"
        Me.C_XGiacenza.Value = ""
        Me.C_XGiacenza.zAllineaDx = False
        Me.C_XGiacenza.zCaption = "Giacenza5"
        Me.C_XGiacenza.zColoreBlu = False
        Me.C_XGiacenza.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.C_XGiacenza.zLunLabel = 80
        Me.C_XGiacenza.zMaiuscolo = False
        Me.C_XGiacenza.zMaxDecimali = 5
        Me.C_XGiacenza.zMaxLength = 32767
        Me.C_XGiacenza.zMultiLine = False
        Me.C_XGiacenza.zNomeCampoField = ""
        Me.C_XGiacenza.zNumDecimali = 0
        Me.C_XGiacenza.zPriorita = 0
        Me.C_XGiacenza.zRsData = ""
        Me.C_XGiacenza.zTipo = GetType(Boolean)
        Me.C_XGiacenza.zToolTipDescrizione = Nothing
        '
        'C_XAcqPrezzo
        '
        Me.C_XAcqPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.C_XAcqPrezzo.Location = New System.Drawing.Point(441, 165)
        Me.C_XAcqPrezzo.Name = "C_XAcqPrezzo"
        Me.C_XAcqPrezzo.Size = New System.Drawing.Size(50, 18)
        Me.C_XAcqPrezzo.TabIndex = 792
        Me.C_XAcqPrezzo.Tag = "40"
        Me.C_XAcqPrezzo.Value = ""
        Me.C_XAcqPrezzo.zAllineaDx = False
        Me.C_XAcqPrezzo.zCaption = "Costo5"
        Me.C_XAcqPrezzo.zColoreBlu = False
        Me.C_XAcqPrezzo.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.C_XAcqPrezzo.zLunLabel = 80
        Me.C_XAcqPrezzo.zMaiuscolo = False
        Me.C_XAcqPrezzo.zMaxDecimali = 5
        Me.C_XAcqPrezzo.zMaxLength = 32767
        Me.C_XAcqPrezzo.zMultiLine = False
        Me.C_XAcqPrezzo.zNomeCampoField = ""
        Me.C_XAcqPrezzo.zNumDecimali = 0
        Me.C_XAcqPrezzo.zPriorita = 0
        Me.C_XAcqPrezzo.zRsData = ""
        Me.C_XAcqPrezzo.zTipo = GetType(Boolean)
        Me.C_XAcqPrezzo.zToolTipDescrizione = Nothing
        '
        'C__XValoreAcqPrezzo
        '
        Me.C__XValoreAcqPrezzo.BackColor = System.Drawing.Color.Transparent
        Me.C__XValoreAcqPrezzo.Location = New System.Drawing.Point(497, 165)
        Me.C__XValoreAcqPrezzo.Name = "C__XValoreAcqPrezzo"
        Me.C__XValoreAcqPrezzo.Size = New System.Drawing.Size(47, 18)
        Me.C__XValoreAcqPrezzo.TabIndex = 793
        Me.C__XValoreAcqPrezzo.Tag = "41"
        Me.C__XValoreAcqPrezzo.Value = ""
        Me.C__XValoreAcqPrezzo.zAllineaDx = False
        Me.C__XValoreAcqPrezzo.zCaption = "Valore5"
        Me.C__XValoreAcqPrezzo.zColoreBlu = False
        Me.C__XValoreAcqPrezzo.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.C__XValoreAcqPrezzo.zLunLabel = 80
        Me.C__XValoreAcqPrezzo.zMaiuscolo = False
        Me.C__XValoreAcqPrezzo.zMaxDecimali = 5
        Me.C__XValoreAcqPrezzo.zMaxLength = 32767
        Me.C__XValoreAcqPrezzo.zMultiLine = False
        Me.C__XValoreAcqPrezzo.zNomeCampoField = ""
        Me.C__XValoreAcqPrezzo.zNumDecimali = 0
        Me.C__XValoreAcqPrezzo.zPriorita = 0
        Me.C__XValoreAcqPrezzo.zRsData = ""
        Me.C__XValoreAcqPrezzo.zTipo = GetType(Boolean)
        Me.C__XValoreAcqPrezzo.zToolTipDescrizione = Nothing
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(651, 160)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(18, 22)
        Me.Button2.TabIndex = 794
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'pSelezionaTutto
        '
        Me.pSelezionaTutto.Location = New System.Drawing.Point(570, 10)
        Me.pSelezionaTutto.Name = "pSelezionaTutto"
        Me.pSelezionaTutto.Size = New System.Drawing.Size(99, 20)
        Me.pSelezionaTutto.TabIndex = 795
        Me.pSelezionaTutto.Text = "Seleziona tutto"
        Me.pSelezionaTutto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSelezionaTutto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label1.Location = New System.Drawing.Point(375, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 796
        Me.Label1.Text = "forzatura giacenza e valore"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelAaData)
        Me.Panel1.Controls.Add(Me.OptDatiAnagrafici)
        Me.Panel1.Controls.Add(Me.OptGiacenza)
        Me.Panel1.Controls.Add(Me.OptValorizzazioneAcq)
        Me.Panel1.Controls.Add(Me.OptValorizzazioneVend)
        Me.Panel1.Controls.Add(Me.OptValorizzazioneXAcq)
        Me.Panel1.Location = New System.Drawing.Point(22, 208)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(675, 91)
        Me.Panel1.TabIndex = 797
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C_Um)
        Me.Panel2.Controls.Add(Me.C__OrdinatoFor)
        Me.Panel2.Controls.Add(Me.C_PrPrec)
        Me.Panel2.Controls.Add(Me.C_DatoPers5)
        Me.Panel2.Controls.Add(Me.C_DatoPers4)
        Me.Panel2.Controls.Add(Me.C_DatoPers3)
        Me.Panel2.Controls.Add(Me.C_DatoPers2)
        Me.Panel2.Controls.Add(Me.C_DatoPers1)
        Me.Panel2.Controls.Add(Me.C_Sc1)
        Me.Panel2.Controls.Add(Me.C_PrezzoCalcolatoInPerc)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.C_AcqContropFatture)
        Me.Panel2.Controls.Add(Me.pVisualizzaSuGrigliaNew)
        Me.Panel2.Controls.Add(Me.C_Fornitore)
        Me.Panel2.Controls.Add(Me.C_ContropFatture)
        Me.Panel2.Controls.Add(Me.C_Descrizione)
        Me.Panel2.Controls.Add(Me.C_Cod)
        Me.Panel2.Controls.Add(Me.SoloDiversiDaZero)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.C__Disponibile)
        Me.Panel2.Controls.Add(Me.pSelezionaTutto)
        Me.Panel2.Controls.Add(Me.C_Provv)
        Me.Panel2.Controls.Add(Me.C_Prezzo)
        Me.Panel2.Controls.Add(Me.C_GestSN)
        Me.Panel2.Controls.Add(Me.C_AcqPrezzo)
        Me.Panel2.Controls.Add(Me.C_GestLotti)
        Me.Panel2.Controls.Add(Me.C_Barcode)
        Me.Panel2.Controls.Add(Me.C__XValoreAcqPrezzo)
        Me.Panel2.Controls.Add(Me.C_PosMag)
        Me.Panel2.Controls.Add(Me.C_XAcqPrezzo)
        Me.Panel2.Controls.Add(Me.C_CodIvaFatture)
        Me.Panel2.Controls.Add(Me.C_XGiacenza)
        Me.Panel2.Controls.Add(Me.C_CategoriaMag)
        Me.Panel2.Controls.Add(Me.C__ValorePrezzoMedio)
        Me.Panel2.Controls.Add(Me.C_CfpFatture)
        Me.Panel2.Controls.Add(Me.C__ValorePrezzoUltimo)
        Me.Panel2.Controls.Add(Me.C__ValoreCostoMedio)
        Me.Panel2.Controls.Add(Me.C_CfpFornitore)
        Me.Panel2.Controls.Add(Me.C__ValoreCostoUltimo)
        Me.Panel2.Controls.Add(Me.pDeselezionaTutto)
        Me.Panel2.Controls.Add(Me.C_AcqCfpFatture)
        Me.Panel2.Controls.Add(Me.C_NoMovMag)
        Me.Panel2.Controls.Add(Me.C_TipoCassa)
        Me.Panel2.Controls.Add(Me.C_AcqSc1)
        Me.Panel2.Controls.Add(Me.C_ScrittaLotto)
        Me.Panel2.Controls.Add(Me.C__Giacenza)
        Me.Panel2.Controls.Add(Me.C_CodValore)
        Me.Panel2.Controls.Add(Me.C_CodTipo)
        Me.Panel2.Controls.Add(Me.C__OrdinatoCli)
        Me.Panel2.Controls.Add(Me.C__CostoUltimo)
        Me.Panel2.Controls.Add(Me.C__PrezzoMedio)
        Me.Panel2.Controls.Add(Me.C__CostoMedio)
        Me.Panel2.Controls.Add(Me.C__PrezzoUltimo)
        Me.Panel2.Location = New System.Drawing.Point(22, 305)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(675, 256)
        Me.Panel2.TabIndex = 798
        '
        'C_PrPrec
        '
        Me.C_PrPrec.BackColor = System.Drawing.Color.Transparent
        Me.C_PrPrec.Location = New System.Drawing.Point(316, 23)
        Me.C_PrPrec.Name = "C_PrPrec"
        Me.C_PrPrec.Size = New System.Drawing.Size(59, 20)
        Me.C_PrPrec.TabIndex = 802
        Me.C_PrPrec.Tag = "16"
        Me.C_PrPrec.Value = ""
        Me.C_PrPrec.zAllineaDx = False
        Me.C_PrPrec.zCaption = "Pr.prec."
        Me.C_PrPrec.zColoreBlu = False
        Me.C_PrPrec.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_PrPrec.zLunLabel = 150
        Me.C_PrPrec.zMaiuscolo = False
        Me.C_PrPrec.zMaxDecimali = 5
        Me.C_PrPrec.zMaxLength = 32767
        Me.C_PrPrec.zMultiLine = False
        Me.C_PrPrec.zNomeCampoField = ""
        Me.C_PrPrec.zNumDecimali = 0
        Me.C_PrPrec.zPriorita = 0
        Me.C_PrPrec.zRsData = ""
        Me.C_PrPrec.zTipo = GetType(Boolean)
        Me.C_PrPrec.zToolTipDescrizione = Nothing
        '
        'C_DatoPers5
        '
        Me.C_DatoPers5.BackColor = System.Drawing.Color.Transparent
        Me.C_DatoPers5.Location = New System.Drawing.Point(158, 217)
        Me.C_DatoPers5.Name = "C_DatoPers5"
        Me.C_DatoPers5.Size = New System.Drawing.Size(87, 20)
        Me.C_DatoPers5.TabIndex = 801
        Me.C_DatoPers5.Tag = "46"
        Me.C_DatoPers5.Value = ""
        Me.C_DatoPers5.zAllineaDx = False
        Me.C_DatoPers5.zCaption = "DatoPers5"
        Me.C_DatoPers5.zColoreBlu = False
        Me.C_DatoPers5.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_DatoPers5.zLunLabel = 100
        Me.C_DatoPers5.zMaiuscolo = False
        Me.C_DatoPers5.zMaxDecimali = -1
        Me.C_DatoPers5.zMaxLength = 32767
        Me.C_DatoPers5.zMultiLine = False
        Me.C_DatoPers5.zNomeCampoField = ""
        Me.C_DatoPers5.zNumDecimali = 0
        Me.C_DatoPers5.zPriorita = 0
        Me.C_DatoPers5.zRsData = ""
        Me.C_DatoPers5.zTipo = GetType(Boolean)
        Me.C_DatoPers5.zToolTipDescrizione = Nothing
        '
        'C_DatoPers4
        '
        Me.C_DatoPers4.BackColor = System.Drawing.Color.Transparent
        Me.C_DatoPers4.Location = New System.Drawing.Point(158, 201)
        Me.C_DatoPers4.Name = "C_DatoPers4"
        Me.C_DatoPers4.Size = New System.Drawing.Size(87, 20)
        Me.C_DatoPers4.TabIndex = 800
        Me.C_DatoPers4.Tag = "45"
        Me.C_DatoPers4.Value = ""
        Me.C_DatoPers4.zAllineaDx = False
        Me.C_DatoPers4.zCaption = "DatoPers4"
        Me.C_DatoPers4.zColoreBlu = False
        Me.C_DatoPers4.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_DatoPers4.zLunLabel = 100
        Me.C_DatoPers4.zMaiuscolo = False
        Me.C_DatoPers4.zMaxDecimali = -1
        Me.C_DatoPers4.zMaxLength = 32767
        Me.C_DatoPers4.zMultiLine = False
        Me.C_DatoPers4.zNomeCampoField = ""
        Me.C_DatoPers4.zNumDecimali = 0
        Me.C_DatoPers4.zPriorita = 0
        Me.C_DatoPers4.zRsData = ""
        Me.C_DatoPers4.zTipo = GetType(Boolean)
        Me.C_DatoPers4.zToolTipDescrizione = Nothing
        '
        'C_DatoPers3
        '
        Me.C_DatoPers3.BackColor = System.Drawing.Color.Transparent
        Me.C_DatoPers3.Location = New System.Drawing.Point(158, 185)
        Me.C_DatoPers3.Name = "C_DatoPers3"
        Me.C_DatoPers3.Size = New System.Drawing.Size(87, 20)
        Me.C_DatoPers3.TabIndex = 799
        Me.C_DatoPers3.Tag = "44"
        Me.C_DatoPers3.Value = ""
        Me.C_DatoPers3.zAllineaDx = False
        Me.C_DatoPers3.zCaption = "DatoPers3"
        Me.C_DatoPers3.zColoreBlu = False
        Me.C_DatoPers3.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_DatoPers3.zLunLabel = 100
        Me.C_DatoPers3.zMaiuscolo = False
        Me.C_DatoPers3.zMaxDecimali = -1
        Me.C_DatoPers3.zMaxLength = 32767
        Me.C_DatoPers3.zMultiLine = False
        Me.C_DatoPers3.zNomeCampoField = ""
        Me.C_DatoPers3.zNumDecimali = 0
        Me.C_DatoPers3.zPriorita = 0
        Me.C_DatoPers3.zRsData = ""
        Me.C_DatoPers3.zTipo = GetType(Boolean)
        Me.C_DatoPers3.zToolTipDescrizione = Nothing
        '
        'C_DatoPers2
        '
        Me.C_DatoPers2.BackColor = System.Drawing.Color.Transparent
        Me.C_DatoPers2.Location = New System.Drawing.Point(158, 169)
        Me.C_DatoPers2.Name = "C_DatoPers2"
        Me.C_DatoPers2.Size = New System.Drawing.Size(87, 20)
        Me.C_DatoPers2.TabIndex = 798
        Me.C_DatoPers2.Tag = "43"
        Me.C_DatoPers2.Value = ""
        Me.C_DatoPers2.zAllineaDx = False
        Me.C_DatoPers2.zCaption = "DatoPers2"
        Me.C_DatoPers2.zColoreBlu = False
        Me.C_DatoPers2.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_DatoPers2.zLunLabel = 100
        Me.C_DatoPers2.zMaiuscolo = False
        Me.C_DatoPers2.zMaxDecimali = -1
        Me.C_DatoPers2.zMaxLength = 32767
        Me.C_DatoPers2.zMultiLine = False
        Me.C_DatoPers2.zNomeCampoField = ""
        Me.C_DatoPers2.zNumDecimali = 0
        Me.C_DatoPers2.zPriorita = 0
        Me.C_DatoPers2.zRsData = ""
        Me.C_DatoPers2.zTipo = GetType(Boolean)
        Me.C_DatoPers2.zToolTipDescrizione = Nothing
        '
        'C_DatoPers1
        '
        Me.C_DatoPers1.BackColor = System.Drawing.Color.Transparent
        Me.C_DatoPers1.Location = New System.Drawing.Point(158, 153)
        Me.C_DatoPers1.Name = "C_DatoPers1"
        Me.C_DatoPers1.Size = New System.Drawing.Size(87, 20)
        Me.C_DatoPers1.TabIndex = 797
        Me.C_DatoPers1.Tag = "42"
        Me.C_DatoPers1.Value = ""
        Me.C_DatoPers1.zAllineaDx = False
        Me.C_DatoPers1.zCaption = "DatoPers1"
        Me.C_DatoPers1.zColoreBlu = False
        Me.C_DatoPers1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.C_DatoPers1.zLunLabel = 100
        Me.C_DatoPers1.zMaiuscolo = False
        Me.C_DatoPers1.zMaxDecimali = -1
        Me.C_DatoPers1.zMaxLength = 32767
        Me.C_DatoPers1.zMultiLine = False
        Me.C_DatoPers1.zNomeCampoField = ""
        Me.C_DatoPers1.zNumDecimali = 0
        Me.C_DatoPers1.zPriorita = 0
        Me.C_DatoPers1.zRsData = ""
        Me.C_DatoPers1.zTipo = GetType(Boolean)
        Me.C_DatoPers1.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.Red
        Me.LabelMultiLine1.Location = New System.Drawing.Point(335, 12)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(353, 174)
        Me.LabelMultiLine1.TabIndex = 799
        Me.LabelMultiLine1.Visible = False
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ElencoProdotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 568)
        Me.Controls.Add(Me.LabelMultiLine1)
        Me.Controls.Add(Me.SoloCategoriaMag)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SoloFornitore)
        Me.Controls.Add(Me.pVisualizzaSuGrigliaOld)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AaProdotto)
        Me.Controls.Add(Me.DaProdotto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ElencoProdotti"
        Me.Text = "Elenco prodotti con dati anagrafici, giacenza, ordinato, disponibile, valorizz" & _
    "azione"
        Me.PanelAaData.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents pVisualizzaSuGrigliaOld As BrariZa.Bottone
    Friend WithEvents SoloCategoriaMag As BrariZa.Rt
    Friend WithEvents OptGiacenza As System.Windows.Forms.RadioButton
    Friend WithEvents OptValorizzazioneAcq As System.Windows.Forms.RadioButton
    Friend WithEvents OptValorizzazioneVend As System.Windows.Forms.RadioButton
    Friend WithEvents SoloFornitore As BrariZa.Rt
    Friend WithEvents PanelAaData As System.Windows.Forms.Panel
    Friend WithEvents OptDatiAnagrafici As System.Windows.Forms.RadioButton
    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents OptValorizzazioneXAcq As System.Windows.Forms.RadioButton
    Friend WithEvents SoloDiversiDaZero As BrariZa.iDatiText
    Friend WithEvents C_PosMag As BrariZa.iDatiText
    Friend WithEvents C_Barcode As BrariZa.iDatiText
    Friend WithEvents C_AcqPrezzo As BrariZa.iDatiText
    Friend WithEvents C_Prezzo As BrariZa.iDatiText
    Friend WithEvents C_Provv As BrariZa.iDatiText
    Friend WithEvents C_AcqSc1 As BrariZa.iDatiText
    Friend WithEvents C_Sc1 As BrariZa.iDatiText
    Friend WithEvents C_Descrizione As BrariZa.iDatiText
    Friend WithEvents C_Cod As BrariZa.iDatiText
    Friend WithEvents C_Um As BrariZa.iDatiText
    Friend WithEvents C_CodIvaFatture As BrariZa.iDatiText
    Friend WithEvents C_CategoriaMag As BrariZa.iDatiText
    Friend WithEvents C_CfpFatture As BrariZa.iDatiText
    Friend WithEvents C_ContropFatture As BrariZa.iDatiText
    Friend WithEvents C_Fornitore As BrariZa.iDatiText
    Friend WithEvents C_AcqCfpFatture As BrariZa.iDatiText
    Friend WithEvents C_AcqContropFatture As BrariZa.iDatiText
    Friend WithEvents C__Giacenza As BrariZa.iDatiText
    Friend WithEvents C__OrdinatoFor As BrariZa.iDatiText
    Friend WithEvents C__Disponibile As BrariZa.iDatiText
    Friend WithEvents C__OrdinatoCli As BrariZa.iDatiText
    Friend WithEvents C__CostoUltimo As BrariZa.iDatiText
    Friend WithEvents C__CostoMedio As BrariZa.iDatiText
    Friend WithEvents C__PrezzoUltimo As BrariZa.iDatiText
    Friend WithEvents C__PrezzoMedio As BrariZa.iDatiText
    Friend WithEvents C_GestLotti As BrariZa.iDatiText
    Friend WithEvents C_ScrittaLotto As BrariZa.iDatiText
    Friend WithEvents C_GestSN As BrariZa.iDatiText
    Friend WithEvents C_CodValore As BrariZa.iDatiText
    Friend WithEvents C_CodTipo As BrariZa.iDatiText
    Friend WithEvents C_NoMovMag As BrariZa.iDatiText
    Friend WithEvents C_PrezzoCalcolatoInPerc As BrariZa.iDatiText
    Friend WithEvents C_TipoCassa As BrariZa.iDatiText
    Friend WithEvents C_CfpFornitore As BrariZa.iDatiText
    Friend WithEvents pVisualizzaSuGrigliaNew As BrariZa.Bottone
    Friend WithEvents pDeselezionaTutto As System.Windows.Forms.Button
    Friend WithEvents C__ValoreCostoUltimo As BrariZa.iDatiText
    Friend WithEvents C__ValoreCostoMedio As BrariZa.iDatiText
    Friend WithEvents C__ValorePrezzoUltimo As BrariZa.iDatiText
    Friend WithEvents C__ValorePrezzoMedio As BrariZa.iDatiText
    Friend WithEvents C_XGiacenza As BrariZa.iDatiText
    Friend WithEvents C_XAcqPrezzo As BrariZa.iDatiText
    Friend WithEvents C__XValoreAcqPrezzo As BrariZa.iDatiText
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents C_DatoPers5 As BrariZa.iDatiText
    Friend WithEvents C_DatoPers4 As BrariZa.iDatiText
    Friend WithEvents C_DatoPers3 As BrariZa.iDatiText
    Friend WithEvents C_DatoPers2 As BrariZa.iDatiText
    Friend WithEvents C_DatoPers1 As BrariZa.iDatiText
    Friend WithEvents C_PrPrec As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
End Class
