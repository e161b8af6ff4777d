Partial Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    ' Sets up the fields of the customer/supplier record on TabDati1 (Frame99), the birth, e-invoice and
    ' withholding panels, the notes (TaRigheNote) and the first frames of TabDati5, between Part1 and Part3.
    Private Sub InitializeComponentPart2()
        'CodFisc
        Me.CodFisc.TabIndex = 20
        Me.CodFisc.zCaption = "Codice fiscale"
        Me.CodFisc.zLunLabel = 100
        Me.CodFisc.zMaiuscolo = True
        Me.CodFisc.zRsData = "TaInte"
        Me.CodFisc.zTipo = GetType(String)
        'CFP
        Me.CFP.Location = New System.Drawing.Point(15, 20)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(150, 24)
        Me.CFP.TabIndex = 0
        Me.CFP.Enabled = False
        Me.CFP.zCaption = "Tipo"
        Me.CFP.zLunLabel = 40
        Me.CFP.zPriorita = 1
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = "TaInte"
        Me.CFP.zT1Invisible = True
        'Cod
        Me.Cod.Location = New System.Drawing.Point(170, 20)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(250, 23)
        Me.Cod.TabIndex = 1
        Me.Cod.zCaption = "Codice"
        Me.Cod.zLunLabel = 60
        Me.Cod.zMaiuscolo = True
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        'Fisso
        Me.Fisso.Location = New System.Drawing.Point(430, 20)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(80, 23)
        Me.Fisso.TabIndex = 2
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zLunLabel = 50
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        'Obsoleto
        Me.Obsoleto.Location = New System.Drawing.Point(520, 20)
        Me.Obsoleto.Name = "Obsoleto"
        Me.Obsoleto.Size = New System.Drawing.Size(110, 23)
        Me.Obsoleto.TabIndex = 3
        Me.Obsoleto.zCaption = "Obsoleto"
        Me.Obsoleto.zLunLabel = 80
        Me.Obsoleto.zRsData = "TaInte"
        Me.Obsoleto.zTipo = GetType(Boolean)
        'EP
        Me.EP.Location = New System.Drawing.Point(640, 20)
        Me.EP.Name = "EP"
        Me.EP.Size = New System.Drawing.Size(150, 23)
        Me.EP.TabIndex = 4
        Me.EP.zCaption = "Esigibilità differita"
        Me.EP.zLunLabel = 120
        Me.EP.zRsData = "TaInte"
        Me.EP.zTipo = GetType(Boolean)
        'PLeggeSaldo
        Me.PLeggeSaldo.Location = New System.Drawing.Point(800, 16)
        Me.PLeggeSaldo.Name = "PLeggeSaldo"
        Me.PLeggeSaldo.Size = New System.Drawing.Size(90, 30)
        Me.PLeggeSaldo.TabIndex = 5
        Me.PLeggeSaldo.Text = "saldo"
        Me.PLeggeSaldo.zTipo = BrariZa.Bottone.TipiBottone.GenericoPiccolo
        'RagSoc1
        Me.RagSoc1.Location = New System.Drawing.Point(15, 48)
        Me.RagSoc1.Name = "RagSoc1"
        Me.RagSoc1.Size = New System.Drawing.Size(600, 23)
        Me.RagSoc1.TabIndex = 6
        Me.RagSoc1.zCaption = "Ragione sociale"
        Me.RagSoc1.zLunLabel = 130
        Me.RagSoc1.zRsData = "TaInte"
        Me.RagSoc1.zTipo = GetType(String)
        'PersonaFisica
        Me.PersonaFisica.Location = New System.Drawing.Point(630, 48)
        Me.PersonaFisica.Name = "PersonaFisica"
        Me.PersonaFisica.Size = New System.Drawing.Size(150, 23)
        Me.PersonaFisica.TabIndex = 7
        Me.PersonaFisica.zCaption = "Persona fisica"
        Me.PersonaFisica.zLunLabel = 110
        Me.PersonaFisica.zRsData = "TaInte"
        Me.PersonaFisica.zTipo = GetType(Boolean)
        'RagSoc2
        Me.RagSoc2.Location = New System.Drawing.Point(15, 74)
        Me.RagSoc2.Name = "RagSoc2"
        Me.RagSoc2.Size = New System.Drawing.Size(600, 23)
        Me.RagSoc2.TabIndex = 8
        Me.RagSoc2.zCaption = ""
        Me.RagSoc2.zLunLabel = 130
        Me.RagSoc2.zRsData = "TaInte"
        Me.RagSoc2.zTipo = GetType(String)
        'Pseudonimo
        Me.Pseudonimo.Location = New System.Drawing.Point(630, 74)
        Me.Pseudonimo.Name = "Pseudonimo"
        Me.Pseudonimo.Size = New System.Drawing.Size(270, 23)
        Me.Pseudonimo.TabIndex = 9
        Me.Pseudonimo.zCaption = "Pseudonimo"
        Me.Pseudonimo.zLunLabel = 90
        Me.Pseudonimo.zRsData = "TaInte"
        Me.Pseudonimo.zTipo = GetType(String)
        'Indirizzo
        Me.Indirizzo.Location = New System.Drawing.Point(15, 100)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(600, 23)
        Me.Indirizzo.TabIndex = 10
        Me.Indirizzo.zCaption = "Indirizzo"
        Me.Indirizzo.zLunLabel = 130
        Me.Indirizzo.zRsData = "TaInte"
        Me.Indirizzo.zTipo = GetType(String)
        'Cap
        Me.Cap.Location = New System.Drawing.Point(15, 126)
        Me.Cap.Name = "Cap"
        Me.Cap.Size = New System.Drawing.Size(200, 23)
        Me.Cap.TabIndex = 11
        Me.Cap.zCaption = "Cap"
        Me.Cap.zLunLabel = 130
        Me.Cap.zRsData = "TaInte"
        Me.Cap.zTipo = GetType(String)
        'Localita
        Me.Localita.Location = New System.Drawing.Point(225, 126)
        Me.Localita.Name = "Localita"
        Me.Localita.Size = New System.Drawing.Size(300, 23)
        Me.Localita.TabIndex = 12
        Me.Localita.zCaption = "Località"
        Me.Localita.zLunLabel = 70
        Me.Localita.zRsData = "TaInte"
        Me.Localita.zTipo = GetType(String)
        'Provincia
        Me.Provincia.Location = New System.Drawing.Point(535, 126)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(180, 23)
        Me.Provincia.TabIndex = 13
        Me.Provincia.zCaption = "Prov."
        Me.Provincia.zLunCod = 40
        Me.Provincia.zLunLabel = 50
        Me.Provincia.zNomeCampoDescr = "Descrizione"
        Me.Provincia.zNomeCampoField = "Prov"
        Me.Provincia.zNomeCampoIngresso = "Cod"
        Me.Provincia.zOrderBy = "Cod"
        Me.Provincia.zRecordSource = "Select * from Province"
        Me.Provincia.zRsData = "TaInte"
        Me.Provincia.zTipo = GetType(String)
        'IdPaese
        Me.IdPaese.Location = New System.Drawing.Point(725, 126)
        Me.IdPaese.Name = "IdPaese"
        Me.IdPaese.Size = New System.Drawing.Size(180, 23)
        Me.IdPaese.TabIndex = 14
        Me.IdPaese.zCaption = "Sigla nazione"
        Me.IdPaese.zLunCod = 30
        Me.IdPaese.zLunLabel = 90
        Me.IdPaese.zNomeCampoDescr = "Descrizione"
        Me.IdPaese.zNomeCampoIngresso = "Cod"
        Me.IdPaese.zOrderBy = "cod"
        Me.IdPaese.zRecordSource = "Select * from Nazioni"
        Me.IdPaese.zRsData = "TaInte"
        Me.IdPaese.zTipo = GetType(String)
        'Descrizione1
        Me.Descrizione1.Location = New System.Drawing.Point(15, 152)
        Me.Descrizione1.Name = "Descrizione1"
        Me.Descrizione1.Size = New System.Drawing.Size(600, 23)
        Me.Descrizione1.TabIndex = 15
        Me.Descrizione1.zCaption = "Descrizione"
        Me.Descrizione1.zLunLabel = 130
        Me.Descrizione1.zRsData = "TaInte"
        Me.Descrizione1.zTipo = GetType(String)
        'GruppoIva
        Me.GruppoIva.Location = New System.Drawing.Point(630, 152)
        Me.GruppoIva.Name = "GruppoIva"
        Me.GruppoIva.Size = New System.Drawing.Size(150, 23)
        Me.GruppoIva.TabIndex = 16
        Me.GruppoIva.zCaption = "Gruppo iva"
        Me.GruppoIva.zLunLabel = 100
        Me.GruppoIva.zRsData = "TaInte"
        Me.GruppoIva.zTipo = GetType(Boolean)
        'Label13
        Me.Label13.Location = New System.Drawing.Point(15, 215)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 16)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = ""
        'Conto
        Me.Conto.Location = New System.Drawing.Point(15, 255)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(600, 23)
        Me.Conto.TabIndex = 18
        Me.Conto.zCaption = "Conto riepilogativo"
        Me.Conto.zEventoBinocolo = True
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 130
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zRecordSource = ""
        Me.Conto.zRsData = "TaInte"
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTrePt = True
        'PatrEcon
        Me.PatrEcon.Location = New System.Drawing.Point(630, 255)
        Me.PatrEcon.Name = "PatrEcon"
        Me.PatrEcon.Size = New System.Drawing.Size(270, 24)
        Me.PatrEcon.TabIndex = 19
        Me.PatrEcon.zCaption = "Patrimoniale/economico"
        Me.PatrEcon.zLunLabel = 150
        Me.PatrEcon.zPriorita = 1
        Me.PatrEcon.zRecordSource = "select * from patrecon"
        Me.PatrEcon.zRsData = "TaInte"
        Me.PatrEcon.zT1Invisible = True
        'Panel2
        Me.Panel2.Controls.Add(Me.DataNascita)
        Me.Panel2.Controls.Add(Me.sesso)
        Me.Panel2.Controls.Add(Me.LuogoNascita)
        Me.Panel2.Controls.Add(Me.ProvNascita)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(15, 285)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(440, 90)
        Me.Panel2.TabIndex = 20
        'DataNascita
        Me.DataNascita.Location = New System.Drawing.Point(3, 3)
        Me.DataNascita.Name = "DataNascita"
        Me.DataNascita.Size = New System.Drawing.Size(210, 23)
        Me.DataNascita.TabIndex = 21
        Me.DataNascita.zCaption = "Data nascita"
        Me.DataNascita.zLunLabel = 90
        Me.DataNascita.zRsData = "TaInte"
        Me.DataNascita.zTipo = GetType(String)
        'sesso
        Me.sesso.Location = New System.Drawing.Point(220, 3)
        Me.sesso.Name = "sesso"
        Me.sesso.Size = New System.Drawing.Size(100, 23)
        Me.sesso.TabIndex = 22
        Me.sesso.zCaption = "Sesso"
        Me.sesso.zLunLabel = 50
        Me.sesso.zMaiuscolo = True
        Me.sesso.zRsData = "TaInte"
        Me.sesso.zTipo = GetType(String)
        'LuogoNascita
        Me.LuogoNascita.Location = New System.Drawing.Point(3, 30)
        Me.LuogoNascita.Name = "LuogoNascita"
        Me.LuogoNascita.Size = New System.Drawing.Size(330, 23)
        Me.LuogoNascita.TabIndex = 23
        Me.LuogoNascita.zCaption = "Luogo nascita"
        Me.LuogoNascita.zLunLabel = 90
        Me.LuogoNascita.zRsData = "TaInte"
        Me.LuogoNascita.zTipo = GetType(String)
        'ProvNascita
        Me.ProvNascita.Location = New System.Drawing.Point(340, 30)
        Me.ProvNascita.Name = "ProvNascita"
        Me.ProvNascita.Size = New System.Drawing.Size(90, 23)
        Me.ProvNascita.TabIndex = 24
        Me.ProvNascita.zCaption = "Prov."
        Me.ProvNascita.zLunLabel = 40
        Me.ProvNascita.zMaiuscolo = True
        Me.ProvNascita.zRsData = "TaInte"
        Me.ProvNascita.zTipo = GetType(String)
        'Label10
        Me.Label10.Location = New System.Drawing.Point(3, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(400, 16)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = ""
        'Panel3
        Me.Panel3.Controls.Add(Me.PA)
        Me.Panel3.Controls.Add(Me.SplitPayment)
        Me.Panel3.Controls.Add(Me.CodDestFatXml)
        Me.Panel3.Controls.Add(Me.PecFatXml)
        Me.Panel3.Controls.Add(Me.NonRes)
        Me.Panel3.Controls.Add(Me.McHelp16)
        Me.Panel3.Location = New System.Drawing.Point(460, 285)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(450, 90)
        Me.Panel3.TabIndex = 26
        'PA
        Me.PA.Location = New System.Drawing.Point(3, 3)
        Me.PA.Name = "PA"
        Me.PA.Size = New System.Drawing.Size(200, 23)
        Me.PA.TabIndex = 27
        Me.PA.zCaption = "Pubblica amministrazione"
        Me.PA.zLunLabel = 170
        Me.PA.zRsData = "TaInte"
        Me.PA.zTipo = GetType(Boolean)
        'SplitPayment
        Me.SplitPayment.Location = New System.Drawing.Point(210, 3)
        Me.SplitPayment.Name = "SplitPayment"
        Me.SplitPayment.Size = New System.Drawing.Size(130, 23)
        Me.SplitPayment.TabIndex = 28
        Me.SplitPayment.zCaption = "Split payment"
        Me.SplitPayment.zLunLabel = 100
        Me.SplitPayment.zRsData = "TaInte"
        Me.SplitPayment.zTipo = GetType(Boolean)
        'CodDestFatXml
        Me.CodDestFatXml.Location = New System.Drawing.Point(3, 30)
        Me.CodDestFatXml.Name = "CodDestFatXml"
        Me.CodDestFatXml.Size = New System.Drawing.Size(260, 23)
        Me.CodDestFatXml.TabIndex = 29
        Me.CodDestFatXml.zCaption = "Codice destinatario"
        Me.CodDestFatXml.zLunLabel = 130
        Me.CodDestFatXml.zMaiuscolo = True
        Me.CodDestFatXml.zRsData = "TaInte"
        Me.CodDestFatXml.zTipo = GetType(String)
        'PecFatXml
        Me.PecFatXml.Location = New System.Drawing.Point(3, 57)
        Me.PecFatXml.Name = "PecFatXml"
        Me.PecFatXml.Size = New System.Drawing.Size(440, 23)
        Me.PecFatXml.TabIndex = 30
        Me.PecFatXml.zCaption = "Pec"
        Me.PecFatXml.zLunLabel = 130
        Me.PecFatXml.zRsData = "TaInte"
        Me.PecFatXml.zTipo = GetType(String)
        'NonRes
        Me.NonRes.Location = New System.Drawing.Point(270, 30)
        Me.NonRes.Name = "NonRes"
        Me.NonRes.Size = New System.Drawing.Size(130, 23)
        Me.NonRes.TabIndex = 31
        Me.NonRes.zCaption = "Non residente"
        Me.NonRes.zLunLabel = 100
        Me.NonRes.zRsData = "TaInte"
        Me.NonRes.zTipo = GetType(Boolean)
        'McHelp16
        Me.McHelp16.Location = New System.Drawing.Point(410, 3)
        Me.McHelp16.Name = "McHelp16"
        Me.McHelp16.Size = New System.Drawing.Size(30, 20)
        Me.McHelp16.TabIndex = 32
        Me.McHelp16.zCaption = "Clicca quì per istruzioni"
        Me.McHelp16.zFileDaAprire = ""
        'Panel4
        Me.Panel4.Controls.Add(Me.SoggCU)
        Me.Panel4.Controls.Add(Me.Forfettario)
        Me.Panel4.Controls.Add(Me.CausaleCU)
        Me.Panel4.Controls.Add(Me.Quadro)
        Me.Panel4.Controls.Add(Me.NoElenco)
        Me.Panel4.Controls.Add(Me.DocRiep)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(15, 380)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(440, 90)
        Me.Panel4.TabIndex = 33
        'SoggCU
        Me.SoggCU.Location = New System.Drawing.Point(3, 3)
        Me.SoggCU.Name = "SoggCU"
        Me.SoggCU.Size = New System.Drawing.Size(230, 23)
        Me.SoggCU.TabIndex = 34
        Me.SoggCU.zCaption = "Soggetto a certificazione unica"
        Me.SoggCU.zLunLabel = 200
        Me.SoggCU.zRsData = "TaInte"
        Me.SoggCU.zTipo = GetType(Boolean)
        'Forfettario
        Me.Forfettario.Location = New System.Drawing.Point(240, 3)
        Me.Forfettario.Name = "Forfettario"
        Me.Forfettario.Size = New System.Drawing.Size(120, 23)
        Me.Forfettario.TabIndex = 35
        Me.Forfettario.zCaption = "Forfettario"
        Me.Forfettario.zLunLabel = 90
        Me.Forfettario.zRsData = "TaInte"
        Me.Forfettario.zTipo = GetType(Boolean)
        'CausaleCU
        Me.CausaleCU.Location = New System.Drawing.Point(3, 30)
        Me.CausaleCU.Name = "CausaleCU"
        Me.CausaleCU.Size = New System.Drawing.Size(200, 23)
        Me.CausaleCU.TabIndex = 36
        Me.CausaleCU.zCaption = "Causale CU"
        Me.CausaleCU.zLunLabel = 90
        Me.CausaleCU.zMaiuscolo = True
        Me.CausaleCU.zRsData = "TaInte"
        Me.CausaleCU.zTipo = GetType(String)
        'Quadro
        Me.Quadro.Location = New System.Drawing.Point(210, 30)
        Me.Quadro.Name = "Quadro"
        Me.Quadro.Size = New System.Drawing.Size(220, 23)
        Me.Quadro.TabIndex = 37
        Me.Quadro.zCaption = "Quadro"
        Me.Quadro.zLunCod = 40
        Me.Quadro.zLunLabel = 60
        Me.Quadro.zNomeCampoDescr = "Descrizione"
        Me.Quadro.zNomeCampoIngresso = "Cod"
        Me.Quadro.zOrderBy = "Cod"
        Me.Quadro.zRecordSource = "Select * from Quadri"
        Me.Quadro.zRsData = "TaInte"
        Me.Quadro.zTipo = GetType(String)
        'NoElenco
        Me.NoElenco.Location = New System.Drawing.Point(3, 57)
        Me.NoElenco.Name = "NoElenco"
        Me.NoElenco.Size = New System.Drawing.Size(160, 23)
        Me.NoElenco.TabIndex = 38
        Me.NoElenco.zCaption = "Escluso da elenchi"
        Me.NoElenco.zLunLabel = 130
        Me.NoElenco.zRsData = "TaInte"
        Me.NoElenco.zTipo = GetType(Boolean)
        'DocRiep
        Me.DocRiep.Location = New System.Drawing.Point(170, 57)
        Me.DocRiep.Name = "DocRiep"
        Me.DocRiep.Size = New System.Drawing.Size(200, 23)
        Me.DocRiep.TabIndex = 39
        Me.DocRiep.zCaption = "Documento riepilogativo"
        Me.DocRiep.zLunLabel = 170
        Me.DocRiep.zRsData = "TaInte"
        Me.DocRiep.zTipo = GetType(Boolean)
        'Label3
        Me.Label3.Location = New System.Drawing.Point(380, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = ""
        'FrameNote
        Me.FrameNote.Controls.Add(Me.GrigliaRIgheNote)
        Me.FrameNote.Controls.Add(Me.pNuovaRigaNote)
        Me.FrameNote.Controls.Add(Me.FrameRigaNote)
        Me.FrameNote.Location = New System.Drawing.Point(460, 380)
        Me.FrameNote.Name = "FrameNote"
        Me.FrameNote.Size = New System.Drawing.Size(450, 125)
        Me.FrameNote.TabIndex = 41
        Me.FrameNote.zCaption = "Note"
        'GrigliaRIgheNote
        Me.GrigliaRIgheNote.Location = New System.Drawing.Point(5, 18)
        Me.GrigliaRIgheNote.Name = "GrigliaRIgheNote"
        Me.GrigliaRIgheNote.Size = New System.Drawing.Size(330, 100)
        Me.GrigliaRIgheNote.TabIndex = 42
        Me.GrigliaRIgheNote.zCaption = ""
        'pNuovaRigaNote
        Me.pNuovaRigaNote.Location = New System.Drawing.Point(340, 18)
        Me.pNuovaRigaNote.Name = "pNuovaRigaNote"
        Me.pNuovaRigaNote.Size = New System.Drawing.Size(100, 30)
        Me.pNuovaRigaNote.TabIndex = 43
        Me.pNuovaRigaNote.Text = "nuova nota"
        Me.pNuovaRigaNote.zTipo = BrariZa.Bottone.TipiBottone.RIGA_NuovaRiga
        'FrameRigaNote
        Me.FrameRigaNote.Controls.Add(Me.PosiNote)
        Me.FrameRigaNote.Controls.Add(Me.DtNote)
        Me.FrameRigaNote.Controls.Add(Me.TipoNote)
        Me.FrameRigaNote.Controls.Add(Me.NoteNote)
        Me.FrameRigaNote.Controls.Add(Me.pConfermaRigaNote)
        Me.FrameRigaNote.Controls.Add(Me.pEliminaRigaNote)
        Me.FrameRigaNote.Controls.Add(Me.pChiudiRIgaNote)
        Me.FrameRigaNote.Location = New System.Drawing.Point(5, 18)
        Me.FrameRigaNote.Name = "FrameRigaNote"
        Me.FrameRigaNote.Size = New System.Drawing.Size(440, 105)
        Me.FrameRigaNote.TabIndex = 44
        Me.FrameRigaNote.Visible = False
        Me.FrameRigaNote.zCaption = "nota"
        'PosiNote
        Me.PosiNote.Location = New System.Drawing.Point(5, 18)
        Me.PosiNote.Name = "PosiNote"
        Me.PosiNote.Size = New System.Drawing.Size(90, 23)
        Me.PosiNote.TabIndex = 45
        Me.PosiNote.zCaption = "Pos."
        Me.PosiNote.zLunLabel = 35
        Me.PosiNote.zNomeCampoField = "Posi"
        Me.PosiNote.zRsData = "TaRigheNote"
        Me.PosiNote.zTipo = GetType(Integer)
        'DtNote
        Me.DtNote.Location = New System.Drawing.Point(100, 18)
        Me.DtNote.Name = "DtNote"
        Me.DtNote.Size = New System.Drawing.Size(170, 23)
        Me.DtNote.TabIndex = 46
        Me.DtNote.zCaption = "Data"
        Me.DtNote.zLunLabel = 40
        Me.DtNote.zNomeCampoField = "Data"
        Me.DtNote.zRsData = "TaRigheNote"
        Me.DtNote.zTipo = GetType(Date)
        'TipoNote
        Me.TipoNote.Location = New System.Drawing.Point(280, 18)
        Me.TipoNote.Name = "TipoNote"
        Me.TipoNote.Size = New System.Drawing.Size(80, 23)
        Me.TipoNote.TabIndex = 47
        Me.TipoNote.zCaption = "Tipo"
        Me.TipoNote.zLunLabel = 40
        Me.TipoNote.zMaiuscolo = True
        Me.TipoNote.zNomeCampoField = "Tipo"
        Me.TipoNote.zRsData = "TaRigheNote"
        Me.TipoNote.zTipo = GetType(String)
        'NoteNote
        Me.NoteNote.Location = New System.Drawing.Point(5, 44)
        Me.NoteNote.Name = "NoteNote"
        Me.NoteNote.Size = New System.Drawing.Size(330, 58)
        Me.NoteNote.TabIndex = 48
        Me.NoteNote.zCaption = "Nota"
        Me.NoteNote.zLunLabel = 40
        Me.NoteNote.zMultiLine = True
        Me.NoteNote.zNomeCampoField = "Note"
        Me.NoteNote.zRsData = "TaRigheNote"
        Me.NoteNote.zTipo = GetType(String)
        'pConfermaRigaNote
        Me.pConfermaRigaNote.Location = New System.Drawing.Point(340, 44)
        Me.pConfermaRigaNote.Name = "pConfermaRigaNote"
        Me.pConfermaRigaNote.Size = New System.Drawing.Size(95, 25)
        Me.pConfermaRigaNote.TabIndex = 49
        Me.pConfermaRigaNote.Text = "Conferma"
        Me.pConfermaRigaNote.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Conferma
        'pEliminaRigaNote
        Me.pEliminaRigaNote.Location = New System.Drawing.Point(340, 72)
        Me.pEliminaRigaNote.Name = "pEliminaRigaNote"
        Me.pEliminaRigaNote.Size = New System.Drawing.Size(95, 25)
        Me.pEliminaRigaNote.TabIndex = 50
        Me.pEliminaRigaNote.Text = "Elimina"
        Me.pEliminaRigaNote.zTipo = BrariZa.Bottone.TipiBottone.RIGA_Elimina
        'pChiudiRIgaNote
        Me.pChiudiRIgaNote.Location = New System.Drawing.Point(370, 16)
        Me.pChiudiRIgaNote.Name = "pChiudiRIgaNote"
        Me.pChiudiRIgaNote.Size = New System.Drawing.Size(65, 23)
        Me.pChiudiRIgaNote.TabIndex = 51
        Me.pChiudiRIgaNote.Text = "chiudi"
        Me.pChiudiRIgaNote.UseVisualStyleBackColor = True
        'McHelp2
        Me.McHelp2.Location = New System.Drawing.Point(15, 475)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(420, 30)
        Me.McHelp2.TabIndex = 52
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zFileDaAprire = ""
        'ArcDoc1
        Me.ArcDoc1.Location = New System.Drawing.Point(860, 200)
        Me.ArcDoc1.Name = "ArcDoc1"
        Me.ArcDoc1.Size = New System.Drawing.Size(46, 46)
        Me.ArcDoc1.TabIndex = 53
        Me.ArcDoc1.TabStop = False
        'TabDati5
        Me.TabDati5.Controls.Add(Me.AbilitoVarieDdt)
        Me.TabDati5.Controls.Add(Me.Label11)
        Me.TabDati5.Controls.Add(Me.Frame10)
        Me.TabDati5.Controls.Add(Me.Frame11)
    End Sub

End Class
