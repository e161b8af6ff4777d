Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    ' Sets up what InitializeComponent creates and Part9/Part11 leave out: the rest of the e-invoice panel, the
    ' open-document frame (protocol, register, year), and the pages for the bill-of-materials discharge,
    ' the delivery notes from weekly orders and the document import.
    Private Sub InitializeComponentPart10()
        'PCreaFatturaElettronica
        Me.PCreaFatturaElettronica.Text = "crea fattura elettronica"
        Me.PCreaFatturaElettronica.UseVisualStyleBackColor = True
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(26, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(110, 13)
        Me.Label26.Text = "Fattura elettronica"
        'PanelFatturaPA
        Me.PanelFatturaPA.Controls.Add(Me.AproFatturaPA)
        Me.PanelFatturaPA.Controls.Add(Me.pEsportaPA)
        Me.PanelFatturaPA.Location = New System.Drawing.Point(479, 40)
        Me.PanelFatturaPA.Name = "PanelFatturaPA"
        Me.PanelFatturaPA.Size = New System.Drawing.Size(248, 34)
        Me.PanelFatturaPA.TabIndex = 0
        'AproFatturaPA
        Me.AproFatturaPA.Location = New System.Drawing.Point(6, 6)
        Me.AproFatturaPA.Name = "AproFatturaPA"
        Me.AproFatturaPA.Size = New System.Drawing.Size(120, 23)
        Me.AproFatturaPA.TabIndex = 1
        Me.AproFatturaPA.zCaption = "apro fattura PA"
        Me.AproFatturaPA.zLunLabel = 110
        Me.AproFatturaPA.zTipo = GetType(Boolean)
        'pEsportaPA
        Me.pEsportaPA.Location = New System.Drawing.Point(134, 6)
        Me.pEsportaPA.Name = "pEsportaPA"
        Me.pEsportaPA.Size = New System.Drawing.Size(110, 23)
        Me.pEsportaPA.TabIndex = 2
        Me.pEsportaPA.Text = "esporta PA"
        Me.pEsportaPA.UseVisualStyleBackColor = True
        'NprotEst
        Me.NprotEst.Location = New System.Drawing.Point(19, 28)
        Me.NprotEst.Name = "NprotEst"
        Me.NprotEst.Size = New System.Drawing.Size(156, 23)
        Me.NprotEst.TabIndex = 3
        Me.NprotEst.zCaption = "N.Protocollo"
        Me.NprotEst.zLunLabel = 85
        Me.NprotEst.zTipo = GetType(String)
        'NprotX
        Me.NprotX.Location = New System.Drawing.Point(176, 27)
        Me.NprotX.Name = "NprotX"
        Me.NprotX.Size = New System.Drawing.Size(24, 24)
        Me.NprotX.TabIndex = 4
        Me.NprotX.zCaption = "N.Protocollo"
        Me.NprotX.zLunCod = 0
        Me.NprotX.zLunLabel = 0
        Me.NprotX.zNomeCampoDescr = "Nome"
        Me.NprotX.zNomeCampoIngresso = "NProt"
        Me.NprotX.zOrderBy = "NProt"
        Me.NprotX.zRecordSource = ""
        Me.NprotX.zTipo = GetType(Short)
        Me.NprotX.zOrdineDescrescente = True
        'LabelDescrArt
        Me.LabelDescrArt.Location = New System.Drawing.Point(202, 17)
        Me.LabelDescrArt.Name = "LabelDescrArt"
        Me.LabelDescrArt.Size = New System.Drawing.Size(270, 90)
        Me.LabelDescrArt.TabIndex = 5
        Me.LabelDescrArt.zText = ""
        'ArticoloX
        Me.ArticoloX.Location = New System.Drawing.Point(19, 60)
        Me.ArticoloX.Name = "ArticoloX"
        Me.ArticoloX.Size = New System.Drawing.Size(151, 33)
        Me.ArticoloX.TabIndex = 6
        Me.ArticoloX.zCaption = "interrogaz. per n.registraz."
        Me.ArticoloX.zLunCod = 40
        Me.ArticoloX.zLunLabel = 80
        Me.ArticoloX.zNomeCampoDescr = "Nome"
        Me.ArticoloX.zNomeCampoIngresso = "nreg"
        Me.ArticoloX.zOrderBy = "nreg"
        Me.ArticoloX.zRecordSource = ""
        Me.ArticoloX.zTipo = GetType(Short)
        Me.ArticoloX.zOrdineDescrescente = True
        'PApri
        Me.PApri.Location = New System.Drawing.Point(19, 100)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(88, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri"
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.APRI
        'RIvaX
        Me.RIvaX.Location = New System.Drawing.Point(147, 95)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(420, 23)
        Me.RIvaX.TabIndex = 8
        Me.RIvaX.Enabled = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zLunCod = 30
        Me.RIvaX.zLunLabel = 85
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zOrderBy = "Cod"
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca Registri IVA"
        'AnnoX
        Me.AnnoX.Location = New System.Drawing.Point(20, 10)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(150, 23)
        Me.AnnoX.TabIndex = 9
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 50
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zTipo = GetType(Short)
        'TabScaricoDB
        Me.TabScaricoDB.Controls.Add(Me.Frame15)
        Me.TabScaricoDB.Location = New System.Drawing.Point(2, 22)
        Me.TabScaricoDB.Name = "TabScaricoDB"
        Me.TabScaricoDB.Size = New System.Drawing.Size(921, 590)
        Me.TabScaricoDB.TabIndex = 10
        Me.TabScaricoDB.zText = "TabScaricoDB"
        'Frame15
        Me.Frame15.Controls.Add(Me.McHelp11)
        Me.Frame15.Controls.Add(Me.LabelMultiLine4)
        Me.Frame15.Controls.Add(Me.TipoDocCollegato)
        Me.Frame15.Controls.Add(Me.ScaricoDBData)
        Me.Frame15.Controls.Add(Me.OptScaricoDbSimulata)
        Me.Frame15.Controls.Add(Me.OptScaricoDbDefinitiva)
        Me.Frame15.Controls.Add(Me.pConfermaScaricoDb)
        Me.Frame15.Controls.Add(Me.pChiudiScaricoDb)
        Me.Frame15.Controls.Add(Me.LabelAvanzamScaricoDB)
        Me.Frame15.Location = New System.Drawing.Point(76, 33)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Size = New System.Drawing.Size(773, 300)
        Me.Frame15.TabIndex = 11
        Me.Frame15.zCaption = "Scarico automatico distinta base"
        'McHelp11
        Me.McHelp11.Location = New System.Drawing.Point(6, 6)
        Me.McHelp11.Name = "McHelp11"
        Me.McHelp11.Size = New System.Drawing.Size(420, 20)
        Me.McHelp11.TabIndex = 12
        Me.McHelp11.zCaption = "Clicca quì per istruzioni"
        Me.McHelp11.zFileDaAprire = ""
        'LabelMultiLine4
        Me.LabelMultiLine4.Location = New System.Drawing.Point(6, 30)
        Me.LabelMultiLine4.Name = "LabelMultiLine4"
        Me.LabelMultiLine4.Size = New System.Drawing.Size(740, 70)
        Me.LabelMultiLine4.TabIndex = 13
        Me.LabelMultiLine4.zText = ""
        'TipoDocCollegato
        Me.TipoDocCollegato.Location = New System.Drawing.Point(6, 104)
        Me.TipoDocCollegato.Name = "TipoDocCollegato"
        Me.TipoDocCollegato.Size = New System.Drawing.Size(500, 23)
        Me.TipoDocCollegato.TabIndex = 14
        Me.TipoDocCollegato.Enabled = False
        Me.TipoDocCollegato.zCaption = "Tipo documento collegato"
        Me.TipoDocCollegato.zLunCod = 80
        Me.TipoDocCollegato.zLunLabel = 160
        Me.TipoDocCollegato.zNomeCampoDescr = "Descrizione"
        Me.TipoDocCollegato.zNomeCampoIngresso = "Cod"
        Me.TipoDocCollegato.zOrderBy = "Cod"
        Me.TipoDocCollegato.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDocCollegato.zTipo = GetType(String)
        'ScaricoDBData
        Me.ScaricoDBData.Location = New System.Drawing.Point(6, 131)
        Me.ScaricoDBData.Name = "ScaricoDBData"
        Me.ScaricoDBData.Size = New System.Drawing.Size(280, 23)
        Me.ScaricoDBData.TabIndex = 15
        Me.ScaricoDBData.zCaption = "Data documenti da scaricare"
        Me.ScaricoDBData.zLunLabel = 160
        Me.ScaricoDBData.zTipo = GetType(Date)
        'OptScaricoDbSimulata
        Me.OptScaricoDbSimulata.Location = New System.Drawing.Point(294, 131)
        Me.OptScaricoDbSimulata.Name = "OptScaricoDbSimulata"
        Me.OptScaricoDbSimulata.Size = New System.Drawing.Size(150, 20)
        Me.OptScaricoDbSimulata.TabIndex = 16
        Me.OptScaricoDbSimulata.Text = "simulazione"
        Me.OptScaricoDbSimulata.UseVisualStyleBackColor = True
        Me.OptScaricoDbSimulata.Checked = True
        'OptScaricoDbDefinitiva
        Me.OptScaricoDbDefinitiva.Location = New System.Drawing.Point(452, 131)
        Me.OptScaricoDbDefinitiva.Name = "OptScaricoDbDefinitiva"
        Me.OptScaricoDbDefinitiva.Size = New System.Drawing.Size(150, 20)
        Me.OptScaricoDbDefinitiva.TabIndex = 17
        Me.OptScaricoDbDefinitiva.Text = "definitivo"
        Me.OptScaricoDbDefinitiva.UseVisualStyleBackColor = True
        'pConfermaScaricoDb
        Me.pConfermaScaricoDb.Location = New System.Drawing.Point(6, 158)
        Me.pConfermaScaricoDb.Name = "pConfermaScaricoDb"
        Me.pConfermaScaricoDb.Size = New System.Drawing.Size(260, 33)
        Me.pConfermaScaricoDb.TabIndex = 18
        Me.pConfermaScaricoDb.Text = "Conferma scarico distinta base"
        Me.pConfermaScaricoDb.zTipo = BrariZa.Bottone.TipiBottone.DOC_Conferma
        'pChiudiScaricoDb
        Me.pChiudiScaricoDb.Location = New System.Drawing.Point(274, 158)
        Me.pChiudiScaricoDb.Name = "pChiudiScaricoDb"
        Me.pChiudiScaricoDb.Size = New System.Drawing.Size(90, 33)
        Me.pChiudiScaricoDb.TabIndex = 19
        Me.pChiudiScaricoDb.Text = "chiudi"
        Me.pChiudiScaricoDb.zTipo = BrariZa.Bottone.TipiBottone.GenericoNormale
        'LabelAvanzamScaricoDB
        Me.LabelAvanzamScaricoDB.Location = New System.Drawing.Point(6, 195)
        Me.LabelAvanzamScaricoDB.Name = "LabelAvanzamScaricoDB"
        Me.LabelAvanzamScaricoDB.Size = New System.Drawing.Size(740, 16)
        Me.LabelAvanzamScaricoDB.TabIndex = 20
        Me.LabelAvanzamScaricoDB.Text = ""
        'TabCreaDdt
        Me.TabCreaDdt.Controls.Add(Me.Frame12)
        Me.TabCreaDdt.Location = New System.Drawing.Point(2, 22)
        Me.TabCreaDdt.Name = "TabCreaDdt"
        Me.TabCreaDdt.Size = New System.Drawing.Size(921, 590)
        Me.TabCreaDdt.TabIndex = 21
        Me.TabCreaDdt.zText = "TabCreaDdt"
        'Frame12
        Me.Frame12.Controls.Add(Me.McHelp17)
        Me.Frame12.Controls.Add(Me.CfpCreaDdt)
        Me.Frame12.Controls.Add(Me.ContoCreaDdt)
        Me.Frame12.Controls.Add(Me.DtCreaDdt)
        Me.Frame12.Controls.Add(Me.GiornoSett)
        Me.Frame12.Controls.Add(Me.DataOraInizioCreaDdt)
        Me.Frame12.Controls.Add(Me.InserisciDataOraCreaDdt)
        Me.Frame12.Controls.Add(Me.LabelMultiLine5)
        Me.Frame12.Controls.Add(Me.OptCreaDdtSimulata)
        Me.Frame12.Controls.Add(Me.OptCreaDdtDefinitiva)
        Me.Frame12.Controls.Add(Me.pConfermaCreaDdt)
        Me.Frame12.Controls.Add(Me.pChiudiCreaDdt)
        Me.Frame12.Controls.Add(Me.LabelAvanzamCreazDdt)
        Me.Frame12.Location = New System.Drawing.Point(76, 33)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Size = New System.Drawing.Size(773, 300)
        Me.Frame12.TabIndex = 22
        Me.Frame12.zCaption = "Creazione automatica ddt da ordini settimanali"
        'McHelp17
        Me.McHelp17.Location = New System.Drawing.Point(6, 6)
        Me.McHelp17.Name = "McHelp17"
        Me.McHelp17.Size = New System.Drawing.Size(420, 20)
        Me.McHelp17.TabIndex = 23
        Me.McHelp17.zCaption = "Clicca quì per istruzioni"
        Me.McHelp17.zFileDaAprire = ""
        'CfpCreaDdt
        Me.CfpCreaDdt.Location = New System.Drawing.Point(434, 6)
        Me.CfpCreaDdt.Name = "CfpCreaDdt"
        Me.CfpCreaDdt.Size = New System.Drawing.Size(200, 24)
        Me.CfpCreaDdt.TabIndex = 24
        Me.CfpCreaDdt.zCaption = "Cliente/fornitore"
        Me.CfpCreaDdt.zLunLabel = 120
        Me.CfpCreaDdt.zRecordSource = "select * from CFP Where Tutti=0 and cod<>'P'"
        Me.CfpCreaDdt.zT1Invisible = True
        'ContoCreaDdt
        Me.ContoCreaDdt.Location = New System.Drawing.Point(6, 34)
        Me.ContoCreaDdt.Name = "ContoCreaDdt"
        Me.ContoCreaDdt.Size = New System.Drawing.Size(540, 23)
        Me.ContoCreaDdt.TabIndex = 25
        Me.ContoCreaDdt.zCaption = "Solo"
        Me.ContoCreaDdt.zLunCod = 80
        Me.ContoCreaDdt.zLunLabel = 80
        Me.ContoCreaDdt.zNomeCampoDescr = "RagSoc1"
        Me.ContoCreaDdt.zNomeCampoIngresso = "cod"
        Me.ContoCreaDdt.zOrderBy = "cod"
        Me.ContoCreaDdt.zRecordSource = ""
        Me.ContoCreaDdt.zTipo = GetType(String)
        'DtCreaDdt
        Me.DtCreaDdt.Location = New System.Drawing.Point(6, 61)
        Me.DtCreaDdt.Name = "DtCreaDdt"
        Me.DtCreaDdt.Size = New System.Drawing.Size(240, 23)
        Me.DtCreaDdt.TabIndex = 26
        Me.DtCreaDdt.zCaption = "Data ddt"
        Me.DtCreaDdt.zLunLabel = 120
        Me.DtCreaDdt.zTipo = GetType(Date)
        'GiornoSett
        Me.GiornoSett.Location = New System.Drawing.Point(254, 61)
        Me.GiornoSett.Name = "GiornoSett"
        Me.GiornoSett.Size = New System.Drawing.Size(120, 16)
        Me.GiornoSett.TabIndex = 27
        Me.GiornoSett.Text = ""
        'DataOraInizioCreaDdt
        Me.DataOraInizioCreaDdt.Location = New System.Drawing.Point(382, 61)
        Me.DataOraInizioCreaDdt.Name = "DataOraInizioCreaDdt"
        Me.DataOraInizioCreaDdt.Size = New System.Drawing.Size(330, 23)
        Me.DataOraInizioCreaDdt.TabIndex = 28
        Me.DataOraInizioCreaDdt.zCaption = "Data ora inizio trasporto"
        Me.DataOraInizioCreaDdt.zLunLabel = 160
        Me.DataOraInizioCreaDdt.zTipo = GetType(String)
        'InserisciDataOraCreaDdt
        Me.InserisciDataOraCreaDdt.Location = New System.Drawing.Point(6, 88)
        Me.InserisciDataOraCreaDdt.Name = "InserisciDataOraCreaDdt"
        Me.InserisciDataOraCreaDdt.Size = New System.Drawing.Size(70, 23)
        Me.InserisciDataOraCreaDdt.TabIndex = 29
        Me.InserisciDataOraCreaDdt.Text = "adesso"
        Me.InserisciDataOraCreaDdt.zTipo = BrariZa.Bottone.TipiBottone.GenericoPiccolo
        'LabelMultiLine5
        Me.LabelMultiLine5.Location = New System.Drawing.Point(6, 115)
        Me.LabelMultiLine5.Name = "LabelMultiLine5"
        Me.LabelMultiLine5.Size = New System.Drawing.Size(740, 20)
        Me.LabelMultiLine5.TabIndex = 30
        Me.LabelMultiLine5.zText = ""
        'OptCreaDdtSimulata
        Me.OptCreaDdtSimulata.Location = New System.Drawing.Point(6, 139)
        Me.OptCreaDdtSimulata.Name = "OptCreaDdtSimulata"
        Me.OptCreaDdtSimulata.Size = New System.Drawing.Size(150, 20)
        Me.OptCreaDdtSimulata.TabIndex = 31
        Me.OptCreaDdtSimulata.Text = "simulazione"
        Me.OptCreaDdtSimulata.UseVisualStyleBackColor = True
        Me.OptCreaDdtSimulata.Checked = True
        'OptCreaDdtDefinitiva
        Me.OptCreaDdtDefinitiva.Location = New System.Drawing.Point(164, 139)
        Me.OptCreaDdtDefinitiva.Name = "OptCreaDdtDefinitiva"
        Me.OptCreaDdtDefinitiva.Size = New System.Drawing.Size(150, 20)
        Me.OptCreaDdtDefinitiva.TabIndex = 32
        Me.OptCreaDdtDefinitiva.Text = "definitiva"
        Me.OptCreaDdtDefinitiva.UseVisualStyleBackColor = True
        'pConfermaCreaDdt
        Me.pConfermaCreaDdt.Location = New System.Drawing.Point(322, 139)
        Me.pConfermaCreaDdt.Name = "pConfermaCreaDdt"
        Me.pConfermaCreaDdt.Size = New System.Drawing.Size(220, 33)
        Me.pConfermaCreaDdt.TabIndex = 33
        Me.pConfermaCreaDdt.Text = "Conferma creazione ddt"
        Me.pConfermaCreaDdt.zTipo = BrariZa.Bottone.TipiBottone.DOC_Conferma
        'pChiudiCreaDdt
        Me.pChiudiCreaDdt.Location = New System.Drawing.Point(550, 139)
        Me.pChiudiCreaDdt.Name = "pChiudiCreaDdt"
        Me.pChiudiCreaDdt.Size = New System.Drawing.Size(90, 33)
        Me.pChiudiCreaDdt.TabIndex = 34
        Me.pChiudiCreaDdt.Text = "chiudi"
        Me.pChiudiCreaDdt.zTipo = BrariZa.Bottone.TipiBottone.GenericoNormale
        'LabelAvanzamCreazDdt
        Me.LabelAvanzamCreazDdt.Location = New System.Drawing.Point(6, 176)
        Me.LabelAvanzamCreazDdt.Name = "LabelAvanzamCreazDdt"
        Me.LabelAvanzamCreazDdt.Size = New System.Drawing.Size(740, 16)
        Me.LabelAvanzamCreazDdt.TabIndex = 35
        Me.LabelAvanzamCreazDdt.Text = ""
        'TabImportazione
        Me.TabImportazione.Controls.Add(Me.FrameTestServipack)
        Me.TabImportazione.Controls.Add(Me.Frame11)
        Me.TabImportazione.Controls.Add(Me.LabelMultiLine2)
        Me.TabImportazione.Location = New System.Drawing.Point(2, 22)
        Me.TabImportazione.Name = "TabImportazione"
        Me.TabImportazione.Size = New System.Drawing.Size(921, 590)
        Me.TabImportazione.TabIndex = 36
        Me.TabImportazione.zText = "TabImportazione"
        'FrameTestServipack
        Me.FrameTestServipack.Controls.Add(Me.CodiceConDB)
        Me.FrameTestServipack.Controls.Add(Me.QuantitaX)
        Me.FrameTestServipack.Controls.Add(Me.Label22)
        Me.FrameTestServipack.Controls.Add(Me.Label23)
        Me.FrameTestServipack.Controls.Add(Me.pConfermaServipack)
        Me.FrameTestServipack.Controls.Add(Me.pChiudiServipack)
        Me.FrameTestServipack.Controls.Add(Me.LabelAvanzamentoServipack)
        Me.FrameTestServipack.Location = New System.Drawing.Point(76, 380)
        Me.FrameTestServipack.Name = "FrameTestServipack"
        Me.FrameTestServipack.Size = New System.Drawing.Size(773, 150)
        Me.FrameTestServipack.TabIndex = 37
        Me.FrameTestServipack.zCaption = "Ordini ai fornitori da distinta base"
        'CodiceConDB
        Me.CodiceConDB.Location = New System.Drawing.Point(6, 6)
        Me.CodiceConDB.Name = "CodiceConDB"
        Me.CodiceConDB.Size = New System.Drawing.Size(560, 23)
        Me.CodiceConDB.TabIndex = 38
        Me.CodiceConDB.zCaption = "Prodotto con distinta base"
        Me.CodiceConDB.zLunCod = 120
        Me.CodiceConDB.zLunLabel = 160
        Me.CodiceConDB.zNomeCampoDescr = "Descrizione"
        Me.CodiceConDB.zNomeCampoIngresso = "cod"
        Me.CodiceConDB.zOrderBy = "cod"
        Me.CodiceConDB.zRecordSource = "Select * from zCodiciRiga WHERE NcomponentiDB<>0"
        Me.CodiceConDB.zTipo = GetType(String)
        'QuantitaX
        Me.QuantitaX.Location = New System.Drawing.Point(6, 33)
        Me.QuantitaX.Name = "QuantitaX"
        Me.QuantitaX.Size = New System.Drawing.Size(300, 23)
        Me.QuantitaX.TabIndex = 39
        Me.QuantitaX.zCaption = "Quantità"
        Me.QuantitaX.zLunLabel = 160
        Me.QuantitaX.zTipo = GetType(Decimal)
        'Label22
        Me.Label22.Location = New System.Drawing.Point(314, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(10, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = ""
        'Label23
        Me.Label23.Location = New System.Drawing.Point(332, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(10, 13)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = ""
        'pConfermaServipack
        Me.pConfermaServipack.Location = New System.Drawing.Point(350, 33)
        Me.pConfermaServipack.Name = "pConfermaServipack"
        Me.pConfermaServipack.Size = New System.Drawing.Size(120, 33)
        Me.pConfermaServipack.TabIndex = 42
        Me.pConfermaServipack.Text = "Conferma"
        Me.pConfermaServipack.zTipo = BrariZa.Bottone.TipiBottone.DOC_Conferma
        'pChiudiServipack
        Me.pChiudiServipack.Location = New System.Drawing.Point(478, 33)
        Me.pChiudiServipack.Name = "pChiudiServipack"
        Me.pChiudiServipack.Size = New System.Drawing.Size(90, 33)
        Me.pChiudiServipack.TabIndex = 43
        Me.pChiudiServipack.Text = "chiudi"
        Me.pChiudiServipack.zTipo = BrariZa.Bottone.TipiBottone.GenericoNormale
        'LabelAvanzamentoServipack
        Me.LabelAvanzamentoServipack.Location = New System.Drawing.Point(6, 70)
        Me.LabelAvanzamentoServipack.Name = "LabelAvanzamentoServipack"
        Me.LabelAvanzamentoServipack.Size = New System.Drawing.Size(740, 16)
        Me.LabelAvanzamentoServipack.TabIndex = 44
        Me.LabelAvanzamentoServipack.Text = ""
        'Frame11
        Me.Frame11.Controls.Add(Me.McHelp15)
        Me.Frame11.Controls.Add(Me.CodImportazione)
        Me.Frame11.Controls.Add(Me.FileCsv)
        Me.Frame11.Controls.Add(Me.SfogliaFileCsv)
        Me.Frame11.Controls.Add(Me.ContoRiepCli)
        Me.Frame11.Controls.Add(Me.OptImportazDefinitiva)
        Me.Frame11.Controls.Add(Me.pConfermaImportazioneFatture)
        Me.Frame11.Controls.Add(Me.LabelAvanzamentoImportaz)
        Me.Frame11.Controls.Add(Me.pChiudiImportazioneFattureX)
        Me.Frame11.Controls.Add(Me.SfogliaCartellaXml)
        Me.Frame11.Controls.Add(Me.CartellaXml)
        Me.Frame11.Controls.Add(Me.ApriCartellaXml)
        Me.Frame11.Controls.Add(Me.SpostoInImportati)
        Me.Frame11.Controls.Add(Me.OptImportazSimulata)
        Me.Frame11.Controls.Add(Me.McHelp20)
        Me.Frame11.Location = New System.Drawing.Point(76, 33)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(773, 340)
        Me.Frame11.TabIndex = 45
        Me.Frame11.zCaption = "Importazione documenti"
        'CartellaXml
        Me.CartellaXml.Location = New System.Drawing.Point(19, 126)
        Me.CartellaXml.Name = "CartellaXml"
        Me.CartellaXml.Size = New System.Drawing.Size(449, 24)
        Me.CartellaXml.TabIndex = 46
        Me.CartellaXml.zCaption = "Cartella files xml"
        Me.CartellaXml.zLunLabel = 160
        Me.CartellaXml.zTipo = GetType(String)
        'ApriCartellaXml
        Me.ApriCartellaXml.Location = New System.Drawing.Point(540, 126)
        Me.ApriCartellaXml.Name = "ApriCartellaXml"
        Me.ApriCartellaXml.Size = New System.Drawing.Size(60, 22)
        Me.ApriCartellaXml.TabIndex = 47
        Me.ApriCartellaXml.Text = "apri"
        Me.ApriCartellaXml.zTipo = BrariZa.Bottone.TipiBottone.GenericoPiccolo
        'SpostoInImportati
        Me.SpostoInImportati.Location = New System.Drawing.Point(19, 150)
        Me.SpostoInImportati.Name = "SpostoInImportati"
        Me.SpostoInImportati.Size = New System.Drawing.Size(449, 22)
        Me.SpostoInImportati.TabIndex = 720
        Me.SpostoInImportati.zCaption = "sposto i files importati nella cartella importati"
        Me.SpostoInImportati.zLunLabel = 160
        'OptImportazSimulata
        Me.OptImportazSimulata.Location = New System.Drawing.Point(19, 220)
        Me.OptImportazSimulata.Name = "OptImportazSimulata"
        Me.OptImportazSimulata.Size = New System.Drawing.Size(170, 28)
        Me.OptImportazSimulata.TabIndex = 48
        Me.OptImportazSimulata.Text = "importazione simulata"
        Me.OptImportazSimulata.UseVisualStyleBackColor = True
        Me.OptImportazSimulata.Checked = True
        'McHelp20
        Me.McHelp20.Location = New System.Drawing.Point(400, 22)
        Me.McHelp20.Name = "McHelp20"
        Me.McHelp20.Size = New System.Drawing.Size(260, 20)
        Me.McHelp20.TabIndex = 49
        Me.McHelp20.zCaption = "Clicca quì per istruzioni"
        Me.McHelp20.zFileDaAprire = ""
        'LabelMultiLine2
        Me.LabelMultiLine2.Location = New System.Drawing.Point(76, 540)
        Me.LabelMultiLine2.Name = "LabelMultiLine2"
        Me.LabelMultiLine2.Size = New System.Drawing.Size(773, 20)
        Me.LabelMultiLine2.TabIndex = 50
        Me.LabelMultiLine2.zText = ""
    End Sub

End Class
