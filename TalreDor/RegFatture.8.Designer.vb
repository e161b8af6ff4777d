Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegFatture))
        Me.SpostoInImportati.zPriorita = 0
        Me.SpostoInImportati.zRsData = ""
        Me.SpostoInImportati.zTipo = GetType(Boolean)
        Me.SpostoInImportati.zToolTipDescrizione = Nothing
        Me.pChiudiImportazioneFattureX.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiImportazioneFattureX.Location = New System.Drawing.Point(611, 19)
        Me.pChiudiImportazioneFattureX.Name = "pChiudiImportazioneFattureX"
        Me.pChiudiImportazioneFattureX.Size = New System.Drawing.Size(56, 23)
        Me.pChiudiImportazioneFattureX.TabIndex = 726
        Me.pChiudiImportazioneFattureX.Text = "chiudi"
        Me.pChiudiImportazioneFattureX.UseVisualStyleBackColor = True
        Me.SfogliaCartellaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SfogliaCartellaXml.ForeColor = System.Drawing.Color.Black
        Me.SfogliaCartellaXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SfogliaCartellaXml.Location = New System.Drawing.Point(474, 126)
        Me.SfogliaCartellaXml.Name = "SfogliaCartellaXml"
        Me.SfogliaCartellaXml.Size = New System.Drawing.Size(60, 22)
        Me.SfogliaCartellaXml.TabIndex = 724
        Me.SfogliaCartellaXml.Text = "sfoglia"
        Me.SfogliaCartellaXml.UseVisualStyleBackColor = True
        Me.SfogliaCartellaXml.zTipo = BrariZa.Bottone.TipiBottone.FileDaImportare
        Me.SfogliaCartellaXml.zTred = False
        Me.CodImportazione.BackColor = System.Drawing.Color.Transparent
        Me.CodImportazione.Location = New System.Drawing.Point(19, 54)
        Me.CodImportazione.Name = "CodImportazione"
        Me.CodImportazione.Size = New System.Drawing.Size(579, 36)
        Me.CodImportazione.TabIndex = 723
        Me.CodImportazione.Value = ""
        Me.CodImportazione.zAllineaDx = False
        Me.CodImportazione.zCaption = "Codice Importazione personalizzata"
        Me.CodImportazione.zColoreBlu = False
        Me.CodImportazione.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.CodImportazione.zEsceAncheSeNonEsiste = False
        Me.CodImportazione.zEventoBinocolo = False
        Me.CodImportazione.zINIfile = ""
        Me.CodImportazione.zLunCod = 50
        Me.CodImportazione.zLunLabel = 160
        Me.CodImportazione.zMaiuscolo = True
        Me.CodImportazione.zMaxLength = 32767
        Me.CodImportazione.zNomeCampoDescr = "descrizione"
        Me.CodImportazione.zNomeCampoDescr1 = ""
        Me.CodImportazione.zNomeCampoField = ""
        Me.CodImportazione.zNomeCampoIngresso = "cod"
        Me.CodImportazione.zObbligatorio = False
        Me.CodImportazione.zOrderBy = "utente"
        Me.CodImportazione.zOrdineDescrescente = False
        Me.CodImportazione.zPriorita = 0
        Me.CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='ImportFatXml'"
        Me.CodImportazione.zRsData = ""
        Me.CodImportazione.zSt = Nothing
        Me.CodImportazione.zTipo = GetType(String)
        Me.CodImportazione.zTitolo = "Funzioni Personalizzate 'ImportFatXml'"
        Me.CodImportazione.zToolTipDescrizione = Nothing
        Me.CodImportazione.zTrePt = False
        Me.McHelp15.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp15.Location = New System.Drawing.Point(19, 22)
        Me.McHelp15.Name = "McHelp15"
        Me.McHelp15.Size = New System.Drawing.Size(277, 20)
        Me.McHelp15.TabIndex = 628
        Me.McHelp15.TabStop = False
        Me.McHelp15.zCaption = "Specifiche tecniche struttura del file da importare"
        Me.McHelp15.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.McHelp15.zFileDaAprire = "RegFatture-McHelp14.aspx"
        Me.OptImportazDefinitiva.AutoSize = True
        Me.OptImportazDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptImportazDefinitiva.Location = New System.Drawing.Point(200, 220)
        Me.OptImportazDefinitiva.Name = "OptImportazDefinitiva"
        Me.OptImportazDefinitiva.Size = New System.Drawing.Size(213, 28)
        Me.OptImportazDefinitiva.TabIndex = 627
        Me.OptImportazDefinitiva.Text = "importazione definitiva"
        Me.OptImportazDefinitiva.UseVisualStyleBackColor = True
        Me.LabelAvanzamentoImportaz.AutoSize = True
        Me.LabelAvanzamentoImportaz.Location = New System.Drawing.Point(20, 294)
        Me.LabelAvanzamentoImportaz.Name = "LabelAvanzamentoImportaz"
        Me.LabelAvanzamentoImportaz.Size = New System.Drawing.Size(175, 16)
        Me.LabelAvanzamentoImportaz.TabIndex = 625
        Me.LabelAvanzamentoImportaz.Text = "LabelAvanzamentoImportaz"
        Me.ContoRiepCli.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepCli.Location = New System.Drawing.Point(19, 174)
        Me.ContoRiepCli.Name = "ContoRiepCli"
        Me.ContoRiepCli.Size = New System.Drawing.Size(648, 22)
        Me.ContoRiepCli.TabIndex = 623
        Me.ContoRiepCli.Value = ""
        Me.ContoRiepCli.zAllineaDx = False
        Me.ContoRiepCli.zCaption = "Conto riepilogativo clienti"
        Me.ContoRiepCli.zColoreBlu = False
        Me.ContoRiepCli.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.ContoRiepCli.zEsceAncheSeNonEsiste = False
        Me.ContoRiepCli.zEventoBinocolo = False
        Me.ContoRiepCli.zINIfile = ""
        Me.ContoRiepCli.zLunCod = 80
        Me.ContoRiepCli.zLunLabel = 160
        Me.ContoRiepCli.zMaiuscolo = True
        Me.ContoRiepCli.zMaxLength = 32767
        Me.ContoRiepCli.zNomeCampoDescr = "Descrizione1"
        Me.ContoRiepCli.zNomeCampoDescr1 = ""
        Me.ContoRiepCli.zNomeCampoField = ""
        Me.ContoRiepCli.zNomeCampoIngresso = "cod"
        Me.ContoRiepCli.zObbligatorio = False
        Me.ContoRiepCli.zOrderBy = "cod"
        Me.ContoRiepCli.zOrdineDescrescente = False
        Me.ContoRiepCli.zPriorita = 1
        Me.ContoRiepCli.zRecordSource = ""
        Me.ContoRiepCli.zRsData = ""
        Me.ContoRiepCli.zSt = Nothing
        Me.ContoRiepCli.zTipo = GetType(String)
        Me.ContoRiepCli.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoRiepCli.zToolTipDescrizione = Nothing
        Me.ContoRiepCli.zTrePt = True
        Me.FileCsv.BackColor = System.Drawing.Color.Transparent
        Me.FileCsv.Location = New System.Drawing.Point(19, 96)
        Me.FileCsv.Name = "FileCsv"
        Me.FileCsv.Size = New System.Drawing.Size(449, 24)
        Me.FileCsv.TabIndex = 622
        Me.FileCsv.Value = ""
        Me.FileCsv.zAllineaDx = False
        Me.FileCsv.zCaption = "File da importare"
        Me.FileCsv.zColoreBlu = False
        Me.FileCsv.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.FileCsv.zLunLabel = 160
        Me.FileCsv.zMaiuscolo = False
        Me.FileCsv.zMaxDecimali = -1
        Me.FileCsv.zMaxLength = 32767
        Me.FileCsv.zMultiLine = False
        Me.FileCsv.zNomeCampoField = Nothing
        Me.FileCsv.zNumDecimali = 2
        Me.FileCsv.zPriorita = 0
        Me.FileCsv.zRsData = ""
        Me.FileCsv.zTipo = GetType(String)
        Me.FileCsv.zToolTipDescrizione = Nothing
        Me.SfogliaFileCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.SfogliaFileCsv.ForeColor = System.Drawing.Color.Black
        Me.SfogliaFileCsv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SfogliaFileCsv.Location = New System.Drawing.Point(474, 98)
        Me.SfogliaFileCsv.Name = "SfogliaFileCsv"
        Me.SfogliaFileCsv.Size = New System.Drawing.Size(60, 22)
        Me.SfogliaFileCsv.TabIndex = 621
        Me.SfogliaFileCsv.Text = "sfoglia"
        Me.SfogliaFileCsv.UseVisualStyleBackColor = True
        Me.SfogliaFileCsv.zTipo = BrariZa.Bottone.TipiBottone.FileDaImportare
        Me.SfogliaFileCsv.zTred = False
        Me.pConfermaImportazioneFatture.AutoSize = True
        Me.pConfermaImportazioneFatture.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaImportazioneFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaImportazioneFatture.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaImportazioneFatture.Image = CType(resources.GetObject("pConfermaImportazioneFatture.Image"), System.Drawing.Image)
        Me.pConfermaImportazioneFatture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaImportazioneFatture.Location = New System.Drawing.Point(173, 249)
        Me.pConfermaImportazioneFatture.Name = "pConfermaImportazioneFatture"
        Me.pConfermaImportazioneFatture.Size = New System.Drawing.Size(275, 33)
        Me.pConfermaImportazioneFatture.TabIndex = 619
        Me.pConfermaImportazioneFatture.Text = "Conferma Importazione fatture"
        Me.pConfermaImportazioneFatture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaImportazioneFatture.UseVisualStyleBackColor = True
        Me.pConfermaImportazioneFatture.zTipo = BrariZa.Bottone.TipiBottone.Registra
        Me.pConfermaImportazioneFatture.zTred = False
        Me.TabFatturazAutom.Controls.Add(Me.Frame2)
        Me.TabFatturazAutom.Location = New System.Drawing.Point(2, 22)
        Me.TabFatturazAutom.Name = "TabFatturazAutom"
        Me.TabFatturazAutom.Size = New System.Drawing.Size(921, 590)
        Me.TabFatturazAutom.TabIndex = 2
        Me.TabFatturazAutom.zEnabled = True
        Me.TabFatturazAutom.zText = "TabFatturazAutom"
        Me.TabFatturazAutom.zVisible = True
        Me.Frame2.Controls.Add(Me.SoloTipoDoc)
        Me.Frame2.Controls.Add(Me.CodPagDaCliente)
        Me.Frame2.Controls.Add(Me.DdtDal)
        Me.Frame2.Controls.Add(Me.RaggrSoloCodPag)
        Me.Frame2.Controls.Add(Me.SegnaloPrezziMancanti)
        Me.Frame2.Controls.Add(Me.DtFatture)
        Me.Frame2.Controls.Add(Me.SoloConto)
        Me.Frame2.Controls.Add(Me.McHelp10)
        Me.Frame2.Controls.Add(Me.DdtFinoAl)
        Me.Frame2.Controls.Add(Me.FatturoSingolarmenteDdt)
        Me.Frame2.Controls.Add(Me.SoloCFP)
        Me.Frame2.Controls.Add(Me.SoloPrimaRigaDescr)
        Me.Frame2.Controls.Add(Me.DescrDaAnagraficaProdotti)
        Me.Frame2.Controls.Add(Me.pConfermaFatturazAutom)
        Me.Frame2.Controls.Add(Me.Stampodest)
        Me.Frame2.Controls.Add(Me.pChiudiFatturazAutom)
        Me.Frame2.Controls.Add(Me.DividoPerDest)
        Me.Frame2.Controls.Add(Me.OptDefinitiva)
        Me.Frame2.Controls.Add(Me.RaggruppoRigheDdt)
        Me.Frame2.Controls.Add(Me.OptSimulata)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(76, 33)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(773, 545)
        Me.Frame2.TabIndex = 616
        Me.Frame2.zCaption = "Fatturazione automatica ddt emessi"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        Me.SoloTipoDoc.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDoc.Location = New System.Drawing.Point(46, 184)
        Me.SoloTipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDoc.Name = "SoloTipoDoc"
        Me.SoloTipoDoc.Size = New System.Drawing.Size(544, 23)
        Me.SoloTipoDoc.TabIndex = 726
        Me.SoloTipoDoc.Value = ""
        Me.SoloTipoDoc.zAllineaDx = False
        Me.SoloTipoDoc.zCaption = "Solo tipo documento ddt"
        Me.SoloTipoDoc.zColoreBlu = False
        Me.SoloTipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloTipoDoc.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDoc.zEventoBinocolo = False
        Me.SoloTipoDoc.zINIfile = ""
        Me.SoloTipoDoc.zLunCod = 40
        Me.SoloTipoDoc.zLunLabel = 180
        Me.SoloTipoDoc.zMaiuscolo = True
        Me.SoloTipoDoc.zMaxLength = 32767
        Me.SoloTipoDoc.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDoc.zNomeCampoDescr1 = ""
        Me.SoloTipoDoc.zNomeCampoField = ""
        Me.SoloTipoDoc.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDoc.zObbligatorio = False
        Me.SoloTipoDoc.zOrderBy = "cod"
        Me.SoloTipoDoc.zOrdineDescrescente = False
        Me.SoloTipoDoc.zPriorita = 0
        Me.SoloTipoDoc.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDoc.zRsData = ""
        Me.SoloTipoDoc.zSt = Nothing
        Me.SoloTipoDoc.zTipo = GetType(String)
        Me.SoloTipoDoc.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.SoloTipoDoc.zToolTipDescrizione = Nothing
        Me.SoloTipoDoc.zTrePt = False
        Me.CodPagDaCliente.BackColor = System.Drawing.Color.Transparent
        Me.CodPagDaCliente.Location = New System.Drawing.Point(46, 368)
        Me.CodPagDaCliente.Name = "CodPagDaCliente"
        Me.CodPagDaCliente.Size = New System.Drawing.Size(556, 23)
        Me.CodPagDaCliente.TabIndex = 620
        Me.CodPagDaCliente.Value = ""
        Me.CodPagDaCliente.zAllineaDx = False
        Me.CodPagDaCliente.zCaption = "Prendo codice pagamento da anagrafica clienti (trascuro il pagamento inserito sui" &
    " ddt)"
        Me.CodPagDaCliente.zColoreBlu = False
        Me.CodPagDaCliente.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CodPagDaCliente.zLunLabel = 100
        Me.CodPagDaCliente.zMaiuscolo = False
        Me.CodPagDaCliente.zMaxDecimali = -1
        Me.CodPagDaCliente.zMaxLength = 32767
        Me.CodPagDaCliente.zMultiLine = False
        Me.CodPagDaCliente.zNomeCampoField = Nothing
        Me.CodPagDaCliente.zNumDecimali = 2
        Me.CodPagDaCliente.zPriorita = 0
        Me.CodPagDaCliente.zRsData = ""
        Me.CodPagDaCliente.zTipo = GetType(Boolean)
        Me.CodPagDaCliente.zToolTipDescrizione = Nothing
        Me.DdtDal.BackColor = System.Drawing.Color.Transparent
        Me.DdtDal.Location = New System.Drawing.Point(46, 89)
        Me.DdtDal.Name = "DdtDal"
        Me.DdtDal.Size = New System.Drawing.Size(242, 23)
        Me.DdtDal.TabIndex = 619
        Me.DdtDal.Value = ""
        Me.DdtDal.zAllineaDx = False
        Me.DdtDal.zCaption = "Ddt da fatturare emessi dal"
        Me.DdtDal.zColoreBlu = False
        Me.DdtDal.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DdtDal.zLunLabel = 180
        Me.DdtDal.zMaiuscolo = False
        Me.DdtDal.zMaxDecimali = -1
        Me.DdtDal.zMaxLength = 32767
        Me.DdtDal.zMultiLine = False
        Me.DdtDal.zNomeCampoField = "Dt"
        Me.DdtDal.zNumDecimali = 0
        Me.DdtDal.zPriorita = 0
        Me.DdtDal.zRsData = ""
        Me.DdtDal.zTipo = GetType(Date)
        Me.DdtDal.zToolTipDescrizione = Nothing
        Me.RaggrSoloCodPag.BackColor = System.Drawing.Color.Transparent
        Me.RaggrSoloCodPag.Location = New System.Drawing.Point(46, 397)
        Me.RaggrSoloCodPag.Name = "RaggrSoloCodPag"
        Me.RaggrSoloCodPag.Size = New System.Drawing.Size(509, 23)
        Me.RaggrSoloCodPag.TabIndex = 618
        Me.RaggrSoloCodPag.Value = ""
        Me.RaggrSoloCodPag.zAllineaDx = False
        Me.RaggrSoloCodPag.zCaption = "nel raggruppamento ddt considero solo il codice di pagamento (no descr.pagamento," &
    " banca ed iban)"
        Me.RaggrSoloCodPag.zColoreBlu = False
        Me.RaggrSoloCodPag.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RaggrSoloCodPag.zLunLabel = 100
        Me.RaggrSoloCodPag.zMaiuscolo = False
        Me.RaggrSoloCodPag.zMaxDecimali = -1
        Me.RaggrSoloCodPag.zMaxLength = 32767
        Me.RaggrSoloCodPag.zMultiLine = False
        Me.RaggrSoloCodPag.zNomeCampoField = Nothing
        Me.RaggrSoloCodPag.zNumDecimali = 2
        Me.RaggrSoloCodPag.zPriorita = 0
        Me.RaggrSoloCodPag.zRsData = ""
        Me.RaggrSoloCodPag.zTipo = GetType(Boolean)
        Me.RaggrSoloCodPag.zToolTipDescrizione = Nothing
        Me.SegnaloPrezziMancanti.BackColor = System.Drawing.Color.Transparent
        Me.SegnaloPrezziMancanti.Location = New System.Drawing.Point(320, 453)
        Me.SegnaloPrezziMancanti.Name = "SegnaloPrezziMancanti"
        Me.SegnaloPrezziMancanti.Size = New System.Drawing.Size(142, 23)
        Me.SegnaloPrezziMancanti.TabIndex = 617
        Me.SegnaloPrezziMancanti.Value = ""
        Me.SegnaloPrezziMancanti.zAllineaDx = False
        Me.SegnaloPrezziMancanti.zCaption = "segnalo prezzi mancanti"
        Me.SegnaloPrezziMancanti.zColoreBlu = False
        Me.SegnaloPrezziMancanti.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SegnaloPrezziMancanti.zLunLabel = 100
        Me.SegnaloPrezziMancanti.zMaiuscolo = False
        Me.SegnaloPrezziMancanti.zMaxDecimali = -1
        Me.SegnaloPrezziMancanti.zMaxLength = 32767
        Me.SegnaloPrezziMancanti.zMultiLine = False
        Me.SegnaloPrezziMancanti.zNomeCampoField = Nothing
        Me.SegnaloPrezziMancanti.zNumDecimali = 2
        Me.SegnaloPrezziMancanti.zPriorita = 0
        Me.SegnaloPrezziMancanti.zRsData = ""
        Me.SegnaloPrezziMancanti.zTipo = GetType(Boolean)
        Me.SegnaloPrezziMancanti.zToolTipDescrizione = Nothing
        Me.DtFatture.BackColor = System.Drawing.Color.Transparent
        Me.DtFatture.Location = New System.Drawing.Point(46, 118)
        Me.DtFatture.Name = "DtFatture"
        Me.DtFatture.Size = New System.Drawing.Size(242, 23)
        Me.DtFatture.TabIndex = 603
        Me.DtFatture.Value = ""
        Me.DtFatture.zAllineaDx = False
        Me.DtFatture.zCaption = "Data emissione fatture"
        Me.DtFatture.zColoreBlu = False
        Me.DtFatture.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DtFatture.zLunLabel = 180
        Me.DtFatture.zMaiuscolo = False
        Me.DtFatture.zMaxDecimali = -1
        Me.DtFatture.zMaxLength = 32767
        Me.DtFatture.zMultiLine = False
        Me.DtFatture.zNomeCampoField = "Dt"
        Me.DtFatture.zNumDecimali = 0
        Me.DtFatture.zPriorita = 0
        Me.DtFatture.zRsData = ""
        Me.DtFatture.zTipo = GetType(Date)
        Me.DtFatture.zToolTipDescrizione = Nothing
        Me.SoloConto.BackColor = System.Drawing.Color.Transparent
        Me.SoloConto.Location = New System.Drawing.Point(226, 154)
        Me.SoloConto.Name = "SoloConto"
        Me.SoloConto.Size = New System.Drawing.Size(452, 23)
        Me.SoloConto.TabIndex = 610
        Me.SoloConto.Value = ""
        Me.SoloConto.zAllineaDx = False
        Me.SoloConto.zCaption = "cliente"
        Me.SoloConto.zColoreBlu = False
        Me.SoloConto.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloConto.zEsceAncheSeNonEsiste = False
        Me.SoloConto.zEventoBinocolo = False
        Me.SoloConto.zINIfile = ""
        Me.SoloConto.zLunCod = 90
        Me.SoloConto.zLunLabel = 0
        Me.SoloConto.zMaiuscolo = True
        Me.SoloConto.zMaxLength = 32767
        Me.SoloConto.zNomeCampoDescr = "Descrizione1"
        Me.SoloConto.zNomeCampoDescr1 = ""
        Me.SoloConto.zNomeCampoField = "conto"
        Me.SoloConto.zNomeCampoIngresso = "cod"
        Me.SoloConto.zObbligatorio = False
        Me.SoloConto.zOrderBy = "cod"
        Me.SoloConto.zOrdineDescrescente = False
        Me.SoloConto.zPriorita = 0
        Me.SoloConto.zRecordSource = ""
        Me.SoloConto.zRsData = ""
        Me.SoloConto.zSt = Nothing
        Me.SoloConto.zTipo = GetType(String)
        Me.SoloConto.zTitolo = "Inrerrogazione conti"
        Me.SoloConto.zToolTipDescrizione = Nothing
        Me.SoloConto.zTrePt = False
        Me.McHelp10.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp10.Location = New System.Drawing.Point(22, 32)
        Me.McHelp10.Name = "McHelp10"
        Me.McHelp10.Size = New System.Drawing.Size(245, 40)
        Me.McHelp10.TabIndex = 616
        Me.McHelp10.TabStop = False
        Me.McHelp10.zCaption = "Clicca quì per istruzioni"
        Me.McHelp10.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp10.zFileDaAprire = ""
        Me.DdtFinoAl.BackColor = System.Drawing.Color.Transparent
        Me.DdtFinoAl.Location = New System.Drawing.Point(294, 89)
        Me.DdtFinoAl.Name = "DdtFinoAl"
        Me.DdtFinoAl.Size = New System.Drawing.Size(82, 23)
        Me.DdtFinoAl.TabIndex = 605
        Me.DdtFinoAl.Value = ""
        Me.DdtFinoAl.zAllineaDx = False
        Me.DdtFinoAl.zCaption = "al"
        Me.DdtFinoAl.zColoreBlu = False
        Me.DdtFinoAl.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DdtFinoAl.zLunLabel = 20
        Me.DdtFinoAl.zMaiuscolo = False
        Me.DdtFinoAl.zMaxDecimali = -1
        Me.DdtFinoAl.zMaxLength = 32767
        Me.DdtFinoAl.zMultiLine = False
        Me.DdtFinoAl.zNomeCampoField = "Dt"
        Me.DdtFinoAl.zNumDecimali = 0
        Me.DdtFinoAl.zPriorita = 0
        Me.DdtFinoAl.zRsData = ""
        Me.DdtFinoAl.zTipo = GetType(Date)
        Me.DdtFinoAl.zToolTipDescrizione = Nothing
        Me.FatturoSingolarmenteDdt.BackColor = System.Drawing.Color.Transparent
        Me.FatturoSingolarmenteDdt.Location = New System.Drawing.Point(46, 222)
        Me.FatturoSingolarmenteDdt.Name = "FatturoSingolarmenteDdt"
        Me.FatturoSingolarmenteDdt.Size = New System.Drawing.Size(481, 23)
        Me.FatturoSingolarmenteDdt.TabIndex = 615
        Me.FatturoSingolarmenteDdt.Value = ""
        Me.FatturoSingolarmenteDdt.zAllineaDx = False
        Me.FatturoSingolarmenteDdt.zCaption = "Emetto una fattura per ogni ddt (non raggruppo ddt su fattura)"
        Me.FatturoSingolarmenteDdt.zColoreBlu = False
        Me.FatturoSingolarmenteDdt.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.FatturoSingolarmenteDdt.zLunLabel = 100
        Me.FatturoSingolarmenteDdt.zMaiuscolo = False
        Me.FatturoSingolarmenteDdt.zMaxDecimali = -1
        Me.FatturoSingolarmenteDdt.zMaxLength = 32767
        Me.FatturoSingolarmenteDdt.zMultiLine = False
        Me.FatturoSingolarmenteDdt.zNomeCampoField = Nothing
        Me.FatturoSingolarmenteDdt.zNumDecimali = 2
        Me.FatturoSingolarmenteDdt.zPriorita = 0
        Me.FatturoSingolarmenteDdt.zRsData = ""
        Me.FatturoSingolarmenteDdt.zTipo = GetType(Boolean)
        Me.FatturoSingolarmenteDdt.zToolTipDescrizione = Nothing
        Me.SoloCFP.BackColor = System.Drawing.Color.Transparent
        Me.SoloCFP.Location = New System.Drawing.Point(46, 154)
        Me.SoloCFP.Name = "SoloCFP"
        Me.SoloCFP.Size = New System.Drawing.Size(346, 21)
        Me.SoloCFP.TabIndex = 611
        Me.SoloCFP.Value = ""
        Me.SoloCFP.zAllineaDx = False
        Me.SoloCFP.zCaption = "Fatturo solo cli/for"
        Me.SoloCFP.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloCFP.zLunLabel = 180
        Me.SoloCFP.zNomeCampoField = "CFP"
        Me.SoloCFP.zPriorita = 0
        Me.SoloCFP.zRecordSource = "select * from CFP"
        Me.SoloCFP.zRsData = ""
        Me.SoloCFP.zT1Invisible = False
        Me.SoloPrimaRigaDescr.BackColor = System.Drawing.Color.Transparent
        Me.SoloPrimaRigaDescr.Location = New System.Drawing.Point(46, 339)
        Me.SoloPrimaRigaDescr.Name = "SoloPrimaRigaDescr"
        Me.SoloPrimaRigaDescr.Size = New System.Drawing.Size(402, 23)
        Me.SoloPrimaRigaDescr.TabIndex = 609
        Me.SoloPrimaRigaDescr.Value = ""
        Me.SoloPrimaRigaDescr.zAllineaDx = False
        Me.SoloPrimaRigaDescr.zCaption = "Descrizione merce: quando è multilinea prendo solo la prima riga"
        Me.SoloPrimaRigaDescr.zColoreBlu = False
        Me.SoloPrimaRigaDescr.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.SoloPrimaRigaDescr.zLunLabel = 100
        Me.SoloPrimaRigaDescr.zMaiuscolo = False
        Me.SoloPrimaRigaDescr.zMaxDecimali = -1
        Me.SoloPrimaRigaDescr.zMaxLength = 32767
        Me.SoloPrimaRigaDescr.zMultiLine = False
        Me.SoloPrimaRigaDescr.zNomeCampoField = Nothing
        Me.SoloPrimaRigaDescr.zNumDecimali = 2
        Me.SoloPrimaRigaDescr.zPriorita = 0
        Me.SoloPrimaRigaDescr.zRsData = ""
        Me.SoloPrimaRigaDescr.zTipo = GetType(Boolean)
        Me.SoloPrimaRigaDescr.zToolTipDescrizione = Nothing
        Me.DescrDaAnagraficaProdotti.BackColor = System.Drawing.Color.Transparent
        Me.DescrDaAnagraficaProdotti.Location = New System.Drawing.Point(46, 310)
        Me.DescrDaAnagraficaProdotti.Name = "DescrDaAnagraficaProdotti"
        Me.DescrDaAnagraficaProdotti.Size = New System.Drawing.Size(637, 23)
        Me.DescrDaAnagraficaProdotti.TabIndex = 608
        Me.DescrDaAnagraficaProdotti.Value = ""
        Me.DescrDaAnagraficaProdotti.zAllineaDx = False
        Me.DescrDaAnagraficaProdotti.zCaption = "Descrizione della merce: prendo quella in anagrafica prodotti in sostituzione di q" &
    "uella sul ddt"
        Me.DescrDaAnagraficaProdotti.zColoreBlu = False
        Me.DescrDaAnagraficaProdotti.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DescrDaAnagraficaProdotti.zLunLabel = 100
        Me.DescrDaAnagraficaProdotti.zMaiuscolo = False
        Me.DescrDaAnagraficaProdotti.zMaxDecimali = -1
        Me.DescrDaAnagraficaProdotti.zMaxLength = 32767
        Me.DescrDaAnagraficaProdotti.zMultiLine = False
        Me.DescrDaAnagraficaProdotti.zNomeCampoField = Nothing
        Me.DescrDaAnagraficaProdotti.zNumDecimali = 2
        Me.DescrDaAnagraficaProdotti.zPriorita = 0
        Me.DescrDaAnagraficaProdotti.zRsData = ""
        Me.DescrDaAnagraficaProdotti.zTipo = GetType(Boolean)
        Me.DescrDaAnagraficaProdotti.zToolTipDescrizione = Nothing
        Me.pConfermaFatturazAutom.AutoSize = True
        Me.pConfermaFatturazAutom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaFatturazAutom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaFatturazAutom.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaFatturazAutom.Image = CType(resources.GetObject("pConfermaFatturazAutom.Image"), System.Drawing.Image)
        Me.pConfermaFatturazAutom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaFatturazAutom.Location = New System.Drawing.Point(135, 490)
        Me.pConfermaFatturazAutom.Name = "pConfermaFatturazAutom"
        Me.pConfermaFatturazAutom.Size = New System.Drawing.Size(301, 33)
        Me.pConfermaFatturazAutom.TabIndex = 601
        Me.pConfermaFatturazAutom.Text = "Conferma fatturazione automatica"
        Me.pConfermaFatturazAutom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaFatturazAutom.UseVisualStyleBackColor = True
        Me.pConfermaFatturazAutom.zTipo = BrariZa.Bottone.TipiBottone.Registra
        Me.pConfermaFatturazAutom.zTred = False
        Me.Stampodest.BackColor = System.Drawing.Color.Transparent
        Me.Stampodest.Location = New System.Drawing.Point(46, 281)
        Me.Stampodest.Name = "Stampodest"
        Me.Stampodest.Size = New System.Drawing.Size(376, 23)
        Me.Stampodest.TabIndex = 607
        Me.Stampodest.Value = ""
        Me.Stampodest.zAllineaDx = False
        Me.Stampodest.zCaption = "Inserisco sulle fatture indirizzo destinazione"
        Me.Stampodest.zColoreBlu = False
        Me.Stampodest.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Stampodest.zLunLabel = 100
        Me.Stampodest.zMaiuscolo = False
        Me.Stampodest.zMaxDecimali = -1
        Me.Stampodest.zMaxLength = 32767
        Me.Stampodest.zMultiLine = False
        Me.Stampodest.zNomeCampoField = Nothing
        Me.Stampodest.zNumDecimali = 2
        Me.Stampodest.zPriorita = 0
        Me.Stampodest.zRsData = ""
        Me.Stampodest.zTipo = GetType(Boolean)
        Me.Stampodest.zToolTipDescrizione = Nothing
        Me.pChiudiFatturazAutom.AutoSize = True
        Me.pChiudiFatturazAutom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pChiudiFatturazAutom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.pChiudiFatturazAutom.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiFatturazAutom.Image = CType(resources.GetObject("pChiudiFatturazAutom.Image"), System.Drawing.Image)
        Me.pChiudiFatturazAutom.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiudiFatturazAutom.Location = New System.Drawing.Point(675, 475)
        Me.pChiudiFatturazAutom.Name = "pChiudiFatturazAutom"
        Me.pChiudiFatturazAutom.Size = New System.Drawing.Size(83, 33)
        Me.pChiudiFatturazAutom.TabIndex = 602
        Me.pChiudiFatturazAutom.Text = "Chiudi"
        Me.pChiudiFatturazAutom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pChiudiFatturazAutom.UseVisualStyleBackColor = True
        Me.pChiudiFatturazAutom.zTipo = BrariZa.Bottone.TipiBottone.Chiudi
        Me.pChiudiFatturazAutom.zTred = False
        Me.DividoPerDest.BackColor = System.Drawing.Color.Transparent
        Me.DividoPerDest.Location = New System.Drawing.Point(46, 252)
        Me.DividoPerDest.Name = "DividoPerDest"
        Me.DividoPerDest.Size = New System.Drawing.Size(768, 23)
        Me.DividoPerDest.TabIndex = 606
        Me.DividoPerDest.Value = ""
        Me.DividoPerDest.zAllineaDx = False
        Me.DividoPerDest.zCaption = "Emetto una fattura per ogni destinazione (non raggruppo diverse destinazioni su u" &
    "nica fattura) "
        Me.DividoPerDest.zColoreBlu = False
        Me.DividoPerDest.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DividoPerDest.zLunLabel = 100
        Me.DividoPerDest.zMaiuscolo = False
        Me.DividoPerDest.zMaxDecimali = -1
        Me.DividoPerDest.zMaxLength = 32767
        Me.DividoPerDest.zMultiLine = False
        Me.DividoPerDest.zNomeCampoField = Nothing
        Me.DividoPerDest.zNumDecimali = 2
        Me.DividoPerDest.zPriorita = 0
        Me.DividoPerDest.zRsData = ""
        Me.DividoPerDest.zTipo = GetType(Boolean)
        Me.DividoPerDest.zToolTipDescrizione = Nothing
        Me.OptDefinitiva.AutoSize = True
        Me.OptDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDefinitiva.Location = New System.Drawing.Point(46, 448)
        Me.OptDefinitiva.Name = "OptDefinitiva"
        Me.OptDefinitiva.Size = New System.Drawing.Size(208, 28)
        Me.OptDefinitiva.TabIndex = 614
        Me.OptDefinitiva.Text = "Fatturazione definitiva"
        Me.OptDefinitiva.UseVisualStyleBackColor = True
        Me.RaggruppoRigheDdt.BackColor = System.Drawing.Color.Transparent
        Me.RaggruppoRigheDdt.Location = New System.Drawing.Point(527, 18)
        Me.RaggruppoRigheDdt.Name = "RaggruppoRigheDdt"
        Me.RaggruppoRigheDdt.Size = New System.Drawing.Size(376, 23)
        Me.RaggruppoRigheDdt.TabIndex = 604
        Me.RaggruppoRigheDdt.Value = ""
        Me.RaggruppoRigheDdt.Visible = False
        Me.RaggruppoRigheDdt.zAllineaDx = False
        Me.RaggruppoRigheDdt.zCaption = "Raggruppo righe ddt in fatturazione automatica"
        Me.RaggruppoRigheDdt.zColoreBlu = False
        Me.RaggruppoRigheDdt.zDimensione = BrariZa.Varie.Dimensioni.Piccolissimo
        Me.RaggruppoRigheDdt.zLunLabel = 100
        Me.RaggruppoRigheDdt.zMaiuscolo = False
        Me.RaggruppoRigheDdt.zMaxDecimali = -1
        Me.RaggruppoRigheDdt.zMaxLength = 32767
        Me.RaggruppoRigheDdt.zMultiLine = False
        Me.RaggruppoRigheDdt.zNomeCampoField = Nothing
        Me.RaggruppoRigheDdt.zNumDecimali = 2
        Me.RaggruppoRigheDdt.zPriorita = 0
        Me.RaggruppoRigheDdt.zRsData = ""
        Me.RaggruppoRigheDdt.zTipo = GetType(Boolean)
        Me.RaggruppoRigheDdt.zToolTipDescrizione = Nothing
        Me.OptSimulata.AutoSize = True
        Me.OptSimulata.Checked = True
        Me.OptSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSimulata.Location = New System.Drawing.Point(46, 429)
        Me.OptSimulata.Name = "OptSimulata"
        Me.OptSimulata.Size = New System.Drawing.Size(167, 22)
        Me.OptSimulata.TabIndex = 613
        Me.OptSimulata.TabStop = True
        Me.OptSimulata.Text = "Fatturazione simulata"
        Me.OptSimulata.UseVisualStyleBackColor = True
        Me.RitCorpo.BackColor = System.Drawing.Color.Transparent
        Me.RitCorpo.Location = New System.Drawing.Point(3, 10)
        Me.RitCorpo.Name = "RitCorpo"
        Me.RitCorpo.Size = New System.Drawing.Size(105, 23)
        Me.RitCorpo.TabIndex = 19
        Me.RitCorpo.Value = ""
        Me.RitCorpo.zAllineaDx = False
        Me.RitCorpo.zCaption = "Codice ritenuta"
        Me.RitCorpo.zColoreBlu = False
        Me.RitCorpo.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.RitCorpo.zEsceAncheSeNonEsiste = False
        Me.RitCorpo.zEventoBinocolo = False
        Me.RitCorpo.zINIfile = ""
        Me.RitCorpo.zLunCod = 25
        Me.RitCorpo.zLunLabel = 0
        Me.RitCorpo.zMaiuscolo = True
        Me.RitCorpo.zMaxLength = 32767
        Me.RitCorpo.zNomeCampoDescr = "descrizione"
        Me.RitCorpo.zNomeCampoDescr1 = ""
        Me.RitCorpo.zNomeCampoField = "Rit"
        Me.RitCorpo.zNomeCampoIngresso = "cod"
        Me.RitCorpo.zObbligatorio = False
        Me.RitCorpo.zOrderBy = "cod"
        Me.RitCorpo.zOrdineDescrescente = False
        Me.RitCorpo.zPriorita = 0
        Me.RitCorpo.zRecordSource = "Select * from zRitenute"
        Me.RitCorpo.zRsData = "TaRigheCorpo"
        Me.RitCorpo.zSt = Nothing
        Me.RitCorpo.zTipo = GetType(String)
        Me.RitCorpo.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitCorpo.zToolTipDescrizione = Nothing
        Me.RitCorpo.zTrePt = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(930, 617)
        Me.Controls.Add(Me.LabelDescrTipoDoc)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RegFatture"
        Me.Tag = "NOTAB"
        Me.Text = "Fatture, ddt, ordini e movimentazione magazzino"
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.LblDuplicaRigaPrec.ResumeLayout(False)
        Me.FrameRigaCorpo.ResumeLayout(False)
        Me.FrameRigaCorpo.PerformLayout()
        Me.PanelRetInv.ResumeLayout(False)
        Me.TabControlDatiRiga.ResumeLayout(False)
        Me.TabPageDatiPrincipali.ResumeLayout(False)
        Me.TabPageDatiPrincipali.PerformLayout()
        Me.PanelDtConsPrev.ResumeLayout(False)
        Me.PanelDtConsPrev.PerformLayout()
        Me.PanelUmx.ResumeLayout(False)
        Me.PanelRitCorpo.ResumeLayout(False)
        Me.PanelRitCorpo.PerformLayout()
        Me.PanelLotto.ResumeLayout(False)
        Me.PanelLotto.PerformLayout()
        Me.TabPageAltro.ResumeLayout(False)
        Me.TabPageDatiGestionali.ResumeLayout(False)
        Me.TabPageDatiGestionali.PerformLayout()
        Me.TabDati1.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.PanelDatiContabili.ResumeLayout(False)
        Me.PanelDatiContabili.PerformLayout()
        Me.PanelDtIncasso.ResumeLayout(False)
        Me.PanelDtIncasso.PerformLayout()
        Me.PanelDatiXml.ResumeLayout(False)
        Me.TabDati7.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.FrameRigaScad.ResumeLayout(False)
        Me.FramePagamento.ResumeLayout(False)
        Me.TabDati6.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.FrameRevChargeAutofattura.ResumeLayout(False)
        Me.FrameRevChargeCosto.ResumeLayout(False)
        Me.TabDati4.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.FrameRigaIva.ResumeLayout(False)
        Me.FrameImponibile.ResumeLayout(False)
        Me.FrameImponibile.PerformLayout()
        Me.PanelTotLordo.ResumeLayout(False)
        Me.PanelTotLordo.PerformLayout()
        Me.PanelImponibileIva.ResumeLayout(False)
        Me.PanelImponibileIva.PerformLayout()
        Me.PanelIvaInd.ResumeLayout(False)
        Me.PanelIvaInd.PerformLayout()
        Me.FrameContropartite.ResumeLayout(False)
        Me.FrameContropartite.PerformLayout()
        Me.PanelRit.ResumeLayout(False)
        Me.PanelRit.PerformLayout()
        Me.TabDati3.ResumeLayout(False)
        Me.FrameDatiTrasporto.ResumeLayout(False)
        Me.PanelDatiTrasp.ResumeLayout(False)
        Me.PanelDatiTrasp.PerformLayout()
        Me.PanelScritteVarie.ResumeLayout(False)
        Me.PanelScritteVarie.PerformLayout()
        Me.PanelAltriDatiFattElettr.ResumeLayout(False)
        Me.PanelAltriDatiFattElettr.PerformLayout()
        Me.PanelImportoTotaleDocumento.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame14.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.PanelImpostazFattElettr.ResumeLayout(False)
        Me.PanelImpostazFattElettr.PerformLayout()
        Me.FrameImpostazioni.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrameDupl.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.PanelFatturaElettronica.ResumeLayout(False)
        Me.PanelFatturaPA.ResumeLayout(False)
        Me.TabScaricoDB.ResumeLayout(False)
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        Me.TabCreaDdt.ResumeLayout(False)
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.TabImportazione.ResumeLayout(False)
        Me.FrameTestServipack.ResumeLayout(False)
        Me.FrameTestServipack.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.TabFatturazAutom.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
