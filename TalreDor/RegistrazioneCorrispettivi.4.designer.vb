Partial Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistrazioneCorrispettivi))
        Imponibile.zNumDecimali = 0
        Imponibile.zPriorita = 0
        Imponibile.zRsData = "TaRigheIva"
        Imponibile.zTipo = GetType(String)
        pCalcolaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        pCalcolaIva.ForeColor = System.Drawing.Color.Black
        pCalcolaIva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        pCalcolaIva.Location = New System.Drawing.Point(153, 12)
        pCalcolaIva.Name = "pCalcolaIva"
        pCalcolaIva.Size = New System.Drawing.Size(69, 26)
        pCalcolaIva.TabIndex = 304
        pCalcolaIva.Text = "calcola iva"
        pCalcolaIva.UseVisualStyleBackColor = True
        pCalcolaIva.zTipo = BrariZa.Bottone.TipiBottone.ImportaDaExcel
        pCalcolaIva.zTred = False
        Iva.BackColor = System.Drawing.Color.Transparent
        Iva.Location = New System.Drawing.Point(226, 13)
        Iva.Name = "Iva"
        Iva.Size = New System.Drawing.Size(77, 24)
        Iva.TabIndex = 305
        Iva.Value = ""
        Iva.zAllineaDx = False
        Iva.zCaption = "Iva"
        Iva.zColoreBlu = False
        Iva.zDimensione = BrariZa.Varie.Dimensioni.Media
        Iva.zLunLabel = 0
        Iva.zMaiuscolo = False
        Iva.zMaxDecimali = -1
        Iva.zMaxLength = 32767
        Iva.zMultiLine = False
        Iva.zNomeCampoField = Nothing
        Iva.zNumDecimali = 0
        Iva.zPriorita = 0
        Iva.zRsData = "TaRigheIva"
        Iva.zTipo = GetType(String)
        Label5.AutoSize = True
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Label5.Location = New System.Drawing.Point(64, -4)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(71, 17)
        Label5.TabIndex = 44
        Label5.Text = "Imponibile"
        Label5.zDimensione = BrariZa.Varie.Dimensioni.Media
        Label7.AutoSize = True
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Label7.Location = New System.Drawing.Point(224, -4)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(26, 17)
        Label7.TabIndex = 45
        Label7.Text = "Iva"
        Label7.zDimensione = BrariZa.Varie.Dimensioni.Media
        CodIva.BackColor = System.Drawing.Color.Transparent
        CodIva.Location = New System.Drawing.Point(91, 18)
        CodIva.Name = "CodIva"
        CodIva.Size = New System.Drawing.Size(607, 24)
        CodIva.TabIndex = 300
        CodIva.Value = ""
        CodIva.zAllineaDx = False
        CodIva.zCaption = "codice iva"
        CodIva.zColoreBlu = False
        CodIva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        CodIva.zEsceAncheSeNonEsiste = False
        CodIva.zEventoBinocolo = False
        CodIva.zINIfile = ""
        CodIva.zLunCod = 45
        CodIva.zLunLabel = 0
        CodIva.zMaiuscolo = True
        CodIva.zMaxLength = 32767
        CodIva.zNomeCampoDescr = "descrizione"
        CodIva.zNomeCampoDescr1 = ""
        CodIva.zNomeCampoField = ""
        CodIva.zNomeCampoIngresso = "cod"
        CodIva.zObbligatorio = False
        CodIva.zOrderBy = "cod"
        CodIva.zOrdineDescrescente = False
        CodIva.zPriorita = 0
        CodIva.zRecordSource = "Select * from zCodiciIva"
        CodIva.zRsData = "TaRigheIva"
        CodIva.zSt = Nothing
        CodIva.zTipo = GetType(String)
        CodIva.zTitolo = "Ricerca codici iva"
        CodIva.zTrePt = True
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Label4.Location = New System.Drawing.Point(88, 1)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(71, 17)
        Label4.TabIndex = 43
        Label4.Text = "codice iva"
        Label4.zDimensione = BrariZa.Varie.Dimensioni.Media
        ' 
        ' FrameContropartite
        ' 
        Me.FrameContropartite.Controls.Add(Me.CheckRit)
        Me.FrameContropartite.Controls.Add(Me.PanelControp)
        Me.FrameContropartite.Controls.Add(Me.PanelRit)
        Me.FrameContropartite.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameContropartite.Location = New System.Drawing.Point(8, 71)
        Me.FrameContropartite.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameContropartite.Name = "FrameContropartite"
        Me.FrameContropartite.Size = New System.Drawing.Size(505, 128)
        Me.FrameContropartite.TabIndex = 307
        Me.FrameContropartite.zCaption = ""
        Me.FrameContropartite.zColore = System.Drawing.Color.Transparent
        Me.FrameContropartite.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameContropartite.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.FrameContropartite.zSpessoreBordo = 0
        Me.FrameContropartite.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameContropartite.zTred = False
        ' 
        ' CheckRit
        ' 
        Me.CheckRit.AutoSize = True
        Me.CheckRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.CheckRit.Location = New System.Drawing.Point(681, 2)
        Me.CheckRit.Name = "CheckRit"
        Me.CheckRit.Size = New System.Drawing.Size(70, 20)
        Me.CheckRit.TabIndex = 316
        Me.CheckRit.Text = "ritenuta"
        Me.CheckRit.UseVisualStyleBackColor = True
        ' 
        ' PanelControp
        ' 
        Me.PanelControp.Controls.Add(Me.Label6)
        Me.PanelControp.Controls.Add(Me.PRisconti)
        Me.PanelControp.Controls.Add(Me.PCostoDed)
        Me.PanelControp.Controls.Add(Me.CkAltreContropartite)
        Me.PanelControp.Controls.Add(Me.PanelControp2e3)
        Me.PanelControp.Controls.Add(Me.Label110)
        Me.PanelControp.Controls.Add(Me.cfpR1)
        Me.PanelControp.Controls.Add(Me.ImportoR1)
        Me.PanelControp.Controls.Add(Me.Label11)
        Me.PanelControp.Controls.Add(Me.ContoR1)
        Me.PanelControp.Location = New System.Drawing.Point(3, 4)
        Me.PanelControp.Name = "PanelControp"
        Me.PanelControp.Size = New System.Drawing.Size(499, 121)
        Me.PanelControp.TabIndex = 307
        ' 
        ' Label6
        ' 
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(26, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 17)
        Me.Label6.TabIndex = 326
        Me.Label6.Text = "contropartita"
        Me.Label6.zDimensione = BrariZa.Varie.Dimensioni.Media
        ' 
        ' PRisconti
        ' 
        Me.PRisconti.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.PRisconti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.PRisconti.Location = New System.Drawing.Point(508, 42)
        Me.PRisconti.Name = "PRisconti"
        Me.PRisconti.Size = New System.Drawing.Size(142, 21)
        Me.PRisconti.TabIndex = 325
        Me.PRisconti.Text = "calcola risconti att/pass"
        Me.PRisconti.UseVisualStyleBackColor = True
        ' 
        ' PCostoDed
        ' 
        Me.PCostoDed.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.PCostoDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.PCostoDed.Location = New System.Drawing.Point(508, 17)
        Me.PCostoDed.Name = "PCostoDed"
        Me.PCostoDed.Size = New System.Drawing.Size(142, 21)
        Me.PCostoDed.TabIndex = 324
        Me.PCostoDed.Text = "costo parzialm. non deducibile"
        Me.PCostoDed.UseVisualStyleBackColor = True
        ' 
        ' CkAltreContropartite
        ' 
        Me.CkAltreContropartite.AutoSize = True
        Me.CkAltreContropartite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.CkAltreContropartite.Location = New System.Drawing.Point(9, 44)
        Me.CkAltreContropartite.Name = "CkAltreContropartite"
        Me.CkAltreContropartite.Size = New System.Drawing.Size(123, 19)
        Me.CkAltreContropartite.TabIndex = 323
        Me.CkAltreContropartite.Text = "Altre Contropartite"
        Me.CkAltreContropartite.UseVisualStyleBackColor = True
        ' 
        ' PanelControp2e3
        ' 
        Me.PanelControp2e3.Controls.Add(Me.ImportoR2)
        Me.PanelControp2e3.Controls.Add(Me.ContoR2)
        Me.PanelControp2e3.Controls.Add(Me.ImportoR3)
        Me.PanelControp2e3.Controls.Add(Me.cfpR2)
        Me.PanelControp2e3.Controls.Add(Me.ContoR3)
        Me.PanelControp2e3.Controls.Add(Me.cfpR3)
        Me.PanelControp2e3.Location = New System.Drawing.Point(0, 63)
        Me.PanelControp2e3.Name = "PanelControp2e3"
        Me.PanelControp2e3.Size = New System.Drawing.Size(478, 57)
        Me.PanelControp2e3.TabIndex = 322
        ' 
        ' ImportoR2
        ' 
        Me.ImportoR2.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR2.Location = New System.Drawing.Point(393, 5)
        Me.ImportoR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR2.Name = "ImportoR2"
        Me.ImportoR2.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR2.TabIndex = 312
        Me.ImportoR2.Value = ""
        Me.ImportoR2.zAllineaDx = False
        Me.ImportoR2.zCaption = "importo 2"
        Me.ImportoR2.zColoreBlu = False
        Me.ImportoR2.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoR2.zLunLabel = 0
        Me.ImportoR2.zMaiuscolo = False
        Me.ImportoR2.zMaxDecimali = -1
        Me.ImportoR2.zMaxLength = 32767
        Me.ImportoR2.zMultiLine = False
        Me.ImportoR2.zNomeCampoField = Nothing
        Me.ImportoR2.zNumDecimali = 2
        Me.ImportoR2.zPriorita = 0
        Me.ImportoR2.zRsData = ""
        Me.ImportoR2.zTipo = GetType(Decimal)
        ' 
        ' ContoR2
        ' 
        Me.ContoR2.BackColor = System.Drawing.Color.Transparent
        Me.ContoR2.Location = New System.Drawing.Point(29, 4)
        Me.ContoR2.Name = "ContoR2"
        Me.ContoR2.Size = New System.Drawing.Size(358, 23)
        Me.ContoR2.TabIndex = 311
        Me.ContoR2.Value = ""
        Me.ContoR2.zAllineaDx = False
        Me.ContoR2.zCaption = "Contropartita 2"
        Me.ContoR2.zColoreBlu = False
        Me.ContoR2.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ContoR2.zEsceAncheSeNonEsiste = False
        Me.ContoR2.zEventoBinocolo = False
        Me.ContoR2.zINIfile = ""
        Me.ContoR2.zLunCod = 80
        Me.ContoR2.zLunLabel = 0
        Me.ContoR2.zMaiuscolo = True
        Me.ContoR2.zMaxLength = 32767
        Me.ContoR2.zNomeCampoDescr = "Descrizione1"
        Me.ContoR2.zNomeCampoDescr1 = ""
        Me.ContoR2.zNomeCampoField = "conto"
        Me.ContoR2.zNomeCampoIngresso = "cod"
        Me.ContoR2.zObbligatorio = False
        Me.ContoR2.zOrderBy = "cod"
        Me.ContoR2.zOrdineDescrescente = False
        Me.ContoR2.zPriorita = 0
        Me.ContoR2.zRecordSource = ""
        Me.ContoR2.zRsData = ""
        Me.ContoR2.zSt = Nothing
        Me.ContoR2.zTipo = GetType(String)
        Me.ContoR2.zTitolo = "Inrerrogazione conti"
        Me.ContoR2.zTrePt = True
        ' 
        ' ImportoR3
        ' 
        Me.ImportoR3.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR3.Location = New System.Drawing.Point(393, 33)
        Me.ImportoR3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR3.Name = "ImportoR3"
        Me.ImportoR3.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR3.TabIndex = 315
        Me.ImportoR3.Value = ""
        Me.ImportoR3.zAllineaDx = False
        Me.ImportoR3.zCaption = "importo 3"
        Me.ImportoR3.zColoreBlu = False
        Me.ImportoR3.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoR3.zLunLabel = 0
        Me.ImportoR3.zMaiuscolo = False
        Me.ImportoR3.zMaxDecimali = -1
        Me.ImportoR3.zMaxLength = 32767
        Me.ImportoR3.zMultiLine = False
        Me.ImportoR3.zNomeCampoField = Nothing
        Me.ImportoR3.zNumDecimali = 2
        Me.ImportoR3.zPriorita = 0
        Me.ImportoR3.zRsData = ""
        Me.ImportoR3.zTipo = GetType(Decimal)
        ' 
        ' cfpR2
        ' 
        Me.cfpR2.BackColor = System.Drawing.Color.Transparent
        Me.cfpR2.Location = New System.Drawing.Point(1, 5)
        Me.cfpR2.Name = "cfpR2"
        Me.cfpR2.Size = New System.Drawing.Size(28, 23)
        Me.cfpR2.TabIndex = 310
        Me.cfpR2.Value = ""
        Me.cfpR2.zAllineaDx = False
        Me.cfpR2.zCaption = "RtCombo"
        Me.cfpR2.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.cfpR2.zLunLabel = 4
        Me.cfpR2.zNomeCampoField = "cfp"
        Me.cfpR2.zPriorita = 1
        Me.cfpR2.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR2.zRsData = ""
        Me.cfpR2.zT1Invisible = True
        ' 
        ' ContoR3
        ' 
        Me.ContoR3.BackColor = System.Drawing.Color.Transparent
        Me.ContoR3.Location = New System.Drawing.Point(29, 30)
        Me.ContoR3.Name = "ContoR3"
        Me.ContoR3.Size = New System.Drawing.Size(358, 23)
        Me.ContoR3.TabIndex = 314
        Me.ContoR3.Value = ""
        Me.ContoR3.zAllineaDx = False
        Me.ContoR3.zCaption = "Contropartita 3"
        Me.ContoR3.zColoreBlu = False
        Me.ContoR3.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ContoR3.zEsceAncheSeNonEsiste = False
        Me.ContoR3.zEventoBinocolo = False
        Me.ContoR3.zINIfile = ""
        Me.ContoR3.zLunCod = 80
        Me.ContoR3.zLunLabel = 0
        Me.ContoR3.zMaiuscolo = True
        Me.ContoR3.zMaxLength = 32767
        Me.ContoR3.zNomeCampoDescr = "Descrizione1"
        Me.ContoR3.zNomeCampoDescr1 = ""
        Me.ContoR3.zNomeCampoField = "conto"
        Me.ContoR3.zNomeCampoIngresso = "cod"
        Me.ContoR3.zObbligatorio = False
        Me.ContoR3.zOrderBy = "cod"
        Me.ContoR3.zOrdineDescrescente = False
        Me.ContoR3.zPriorita = 0
        Me.ContoR3.zRecordSource = ""
        Me.ContoR3.zRsData = ""
        Me.ContoR3.zSt = Nothing
        Me.ContoR3.zTipo = GetType(String)
        Me.ContoR3.zTitolo = "Inrerrogazione conti"
        Me.ContoR3.zTrePt = True
        ' 
        ' cfpR3
        ' 
        Me.cfpR3.BackColor = System.Drawing.Color.Transparent
        Me.cfpR3.Location = New System.Drawing.Point(1, 30)
        Me.cfpR3.Name = "cfpR3"
        Me.cfpR3.Size = New System.Drawing.Size(28, 23)
        Me.cfpR3.TabIndex = 313
        Me.cfpR3.Value = ""
        Me.cfpR3.zAllineaDx = False
        Me.cfpR3.zCaption = "RtCombo"
        Me.cfpR3.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.cfpR3.zLunLabel = 4
        Me.cfpR3.zNomeCampoField = "cfp"
        Me.cfpR3.zPriorita = 1
        Me.cfpR3.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR3.zRsData = ""
        Me.cfpR3.zT1Invisible = True
        ' 
        ' Label110
        ' 
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label110.Location = New System.Drawing.Point(110, 1)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(66, 17)
        Me.Label110.TabIndex = 48
        Me.Label110.Text = "(dddaaa)"
        Me.Label110.zDimensione = BrariZa.Varie.Dimensioni.Media
        ' 
        ' cfpR1
        ' 
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(1, 19)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(28, 23)
        Me.cfpR1.TabIndex = 307
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.cfpR1.zLunLabel = 4
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = ""
        Me.cfpR1.zT1Invisible = True
        ' 
        ' ImportoR1
        ' 
        Me.ImportoR1.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR1.Location = New System.Drawing.Point(393, 19)
        Me.ImportoR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR1.Name = "ImportoR1"
        Me.ImportoR1.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR1.TabIndex = 309
        Me.ImportoR1.Value = ""
        Me.ImportoR1.zAllineaDx = False
        Me.ImportoR1.zCaption = "importo 1"
        Me.ImportoR1.zColoreBlu = False
        Me.ImportoR1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ImportoR1.zLunLabel = 0
        Me.ImportoR1.zMaiuscolo = False
        Me.ImportoR1.zMaxDecimali = -1
        Me.ImportoR1.zMaxLength = 32767
        Me.ImportoR1.zMultiLine = False
        Me.ImportoR1.zNomeCampoField = Nothing
        Me.ImportoR1.zNumDecimali = 2
        Me.ImportoR1.zPriorita = 0
        Me.ImportoR1.zRsData = ""
        Me.ImportoR1.zTipo = GetType(Decimal)
        ' 
        ' Label11
        ' 
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label11.Location = New System.Drawing.Point(393, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "importo"
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.Media
        ' 
        ' ContoR1
        ' 
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(29, 19)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(358, 23)
        Me.ContoR1.TabIndex = 308
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "Contropartita 1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.ContoR1.zEsceAncheSeNonEsiste = False
        Me.ContoR1.zEventoBinocolo = False
        Me.ContoR1.zINIfile = ""
        Me.ContoR1.zLunCod = 80
        Me.ContoR1.zLunLabel = 0
        Me.ContoR1.zMaiuscolo = True
        Me.ContoR1.zMaxLength = 32767
        Me.ContoR1.zNomeCampoDescr = "Descrizione1"
        Me.ContoR1.zNomeCampoDescr1 = ""
        Me.ContoR1.zNomeCampoField = "conto"
        Me.ContoR1.zNomeCampoIngresso = "cod"
        Me.ContoR1.zObbligatorio = False
        Me.ContoR1.zOrderBy = "cod"
        Me.ContoR1.zOrdineDescrescente = False
        Me.ContoR1.zPriorita = 0
        Me.ContoR1.zRecordSource = ""
        Me.ContoR1.zRsData = ""
        Me.ContoR1.zSt = Nothing
        Me.ContoR1.zTipo = GetType(String)
        Me.ContoR1.zTitolo = "Inrerrogazione conti"
        Me.ContoR1.zTrePt = True
        ' 
        ' PanelRit
        ' 
        Me.PanelRit.AutoScroll = True
        Me.PanelRit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRit.Controls.Add(Me.ContoRitR1A)
        Me.PanelRit.Controls.Add(Me.ContoRitR1B)
        Me.PanelRit.Controls.Add(Me.ImpRitR1B)
        Me.PanelRit.Controls.Add(Me.RitR1B)
        Me.PanelRit.Controls.Add(Me.ImpRitR1A)
        Me.PanelRit.Controls.Add(Me.LabImportoRit)
        Me.PanelRit.Controls.Add(Me.RitR1A)
        Me.PanelRit.Location = New System.Drawing.Point(516, 21)
        Me.PanelRit.Name = "PanelRit"
        Me.PanelRit.Size = New System.Drawing.Size(333, 97)
        Me.PanelRit.TabIndex = 317
        ' 
        ' ContoRitR1A
        ' 
        Me.ContoRitR1A.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitR1A.Location = New System.Drawing.Point(208, 25)
        Me.ContoRitR1A.Name = "ContoRitR1A"
        Me.ContoRitR1A.Size = New System.Drawing.Size(230, 20)
        Me.ContoRitR1A.TabIndex = 319
        Me.ContoRitR1A.Value = ""
        Me.ContoRitR1A.zAllineaDx = False
        Me.ContoRitR1A.zCaption = "ContoRitR1A"
        Me.ContoRitR1A.zColoreBlu = False
        Me.ContoRitR1A.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoRitR1A.zEsceAncheSeNonEsiste = False
        Me.ContoRitR1A.zEventoBinocolo = True
        Me.ContoRitR1A.zINIfile = ""
        Me.ContoRitR1A.zLunCod = 60
        Me.ContoRitR1A.zLunLabel = 0
        Me.ContoRitR1A.zMaiuscolo = True
        Me.ContoRitR1A.zMaxLength = 32767
        Me.ContoRitR1A.zNomeCampoDescr = "descrizione1"
        Me.ContoRitR1A.zNomeCampoDescr1 = ""
        Me.ContoRitR1A.zNomeCampoField = ""
        Me.ContoRitR1A.zNomeCampoIngresso = "cod"
        Me.ContoRitR1A.zObbligatorio = False
        Me.ContoRitR1A.zOrderBy = "cod"
        Me.ContoRitR1A.zOrdineDescrescente = False
        Me.ContoRitR1A.zPriorita = 0
        Me.ContoRitR1A.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitR1A.zRsData = ""
        Me.ContoRitR1A.zSt = Nothing
        Me.ContoRitR1A.zTipo = GetType(String)
        Me.ContoRitR1A.zTitolo = "Inrerrogazione tipi ritenute"
        Me.ContoRitR1A.zTrePt = False
        ' 
        ' ContoRitR1B
        ' 
        Me.ContoRitR1B.BackColor = System.Drawing.Color.Transparent
        Me.ContoRitR1B.Location = New System.Drawing.Point(208, 50)
        Me.ContoRitR1B.Name = "ContoRitR1B"
        Me.ContoRitR1B.Size = New System.Drawing.Size(227, 20)
        Me.ContoRitR1B.TabIndex = 322
        Me.ContoRitR1B.Value = ""
        Me.ContoRitR1B.zAllineaDx = False
        Me.ContoRitR1B.zCaption = "ContoRitR1B"
        Me.ContoRitR1B.zColoreBlu = False
        Me.ContoRitR1B.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoRitR1B.zEsceAncheSeNonEsiste = False
        Me.ContoRitR1B.zEventoBinocolo = True
        Me.ContoRitR1B.zINIfile = ""
        Me.ContoRitR1B.zLunCod = 60
        Me.ContoRitR1B.zLunLabel = 0
        Me.ContoRitR1B.zMaiuscolo = True
        Me.ContoRitR1B.zMaxLength = 32767
        Me.ContoRitR1B.zNomeCampoDescr = "descrizione1"
        Me.ContoRitR1B.zNomeCampoDescr1 = ""
        Me.ContoRitR1B.zNomeCampoField = ""
        Me.ContoRitR1B.zNomeCampoIngresso = "cod"
        Me.ContoRitR1B.zObbligatorio = False
        Me.ContoRitR1B.zOrderBy = "cod"
        Me.ContoRitR1B.zOrdineDescrescente = False
        Me.ContoRitR1B.zPriorita = 0
        Me.ContoRitR1B.zRecordSource = "Select * from Zconti where cfp='P' and ContoRiepCF='P'"
        Me.ContoRitR1B.zRsData = ""
        Me.ContoRitR1B.zSt = Nothing
        Me.ContoRitR1B.zTipo = GetType(String)
        Me.ContoRitR1B.zTitolo = "Inrerrogazione tipi ritenute"
        Me.ContoRitR1B.zTrePt = False
        ' 
        ' ImpRitR1B
        ' 
        Me.ImpRitR1B.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR1B.Location = New System.Drawing.Point(145, 48)
        Me.ImpRitR1B.Name = "ImpRitR1B"
        Me.ImpRitR1B.Size = New System.Drawing.Size(61, 24)
        Me.ImpRitR1B.TabIndex = 321
        Me.ImpRitR1B.Value = ""
        Me.ImpRitR1B.zAllineaDx = False
        Me.ImpRitR1B.zCaption = "ImpRitR1B"
        Me.ImpRitR1B.zColoreBlu = False
        Me.ImpRitR1B.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ImpRitR1B.zLunLabel = 0
        Me.ImpRitR1B.zMaiuscolo = False
        Me.ImpRitR1B.zMaxDecimali = -1
        Me.ImpRitR1B.zMaxLength = 32767
        Me.ImpRitR1B.zMultiLine = False
        Me.ImpRitR1B.zNomeCampoField = Nothing
        Me.ImpRitR1B.zNumDecimali = 2
        Me.ImpRitR1B.zPriorita = 0
        Me.ImpRitR1B.zRsData = ""
        Me.ImpRitR1B.zTipo = GetType(Decimal)
        ' 
        ' RitR1B
        ' 
        Me.RitR1B.BackColor = System.Drawing.Color.Transparent
        Me.RitR1B.Location = New System.Drawing.Point(3, 48)
        Me.RitR1B.Name = "RitR1B"
        Me.RitR1B.Size = New System.Drawing.Size(143, 24)
        Me.RitR1B.TabIndex = 320
        Me.RitR1B.Value = ""
        Me.RitR1B.zAllineaDx = False
        Me.RitR1B.zCaption = "RitR1B"
        Me.RitR1B.zColoreBlu = False
        Me.RitR1B.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RitR1B.zEsceAncheSeNonEsiste = False
        Me.RitR1B.zEventoBinocolo = False
        Me.RitR1B.zINIfile = ""
        Me.RitR1B.zLunCod = 33
        Me.RitR1B.zLunLabel = 0
        Me.RitR1B.zMaiuscolo = True
        Me.RitR1B.zMaxLength = 32767
        Me.RitR1B.zNomeCampoDescr = "descrizione"
        Me.RitR1B.zNomeCampoDescr1 = ""
        Me.RitR1B.zNomeCampoField = ""
        Me.RitR1B.zNomeCampoIngresso = "cod"
        Me.RitR1B.zObbligatorio = False
        Me.RitR1B.zOrderBy = "cod"
        Me.RitR1B.zOrdineDescrescente = False
        Me.RitR1B.zPriorita = 0
        Me.RitR1B.zRecordSource = "Select * from zRitenute"
        Me.RitR1B.zRsData = ""
        Me.RitR1B.zSt = Nothing
        Me.RitR1B.zTipo = GetType(String)
        Me.RitR1B.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR1B.zTrePt = False
        ' 
        ' ImpRitR1A
        ' 
        Me.ImpRitR1A.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR1A.Location = New System.Drawing.Point(145, 23)
        Me.ImpRitR1A.Name = "ImpRitR1A"
        Me.ImpRitR1A.Size = New System.Drawing.Size(61, 23)
        Me.ImpRitR1A.TabIndex = 318
        Me.ImpRitR1A.Value = ""
        Me.ImpRitR1A.zAllineaDx = False
        Me.ImpRitR1A.zCaption = "ImpRitR1A"
        Me.ImpRitR1A.zColoreBlu = False
        Me.ImpRitR1A.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ImpRitR1A.zLunLabel = 0
        Me.ImpRitR1A.zMaiuscolo = False
        Me.ImpRitR1A.zMaxDecimali = -1
        Me.ImpRitR1A.zMaxLength = 32767
        Me.ImpRitR1A.zMultiLine = False
        Me.ImpRitR1A.zNomeCampoField = Nothing
        Me.ImpRitR1A.zNumDecimali = 2
        Me.ImpRitR1A.zPriorita = 0
        Me.ImpRitR1A.zRsData = ""
        Me.ImpRitR1A.zTipo = GetType(Decimal)
        ' 
        ' LabImportoRit
        ' 
        Me.LabImportoRit.AutoSize = True
        Me.LabImportoRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabImportoRit.Location = New System.Drawing.Point(4, 7)
        Me.LabImportoRit.Name = "LabImportoRit"
        Me.LabImportoRit.Size = New System.Drawing.Size(241, 13)
        Me.LabImportoRit.TabIndex = 51
        Me.LabImportoRit.Text = "cod.rit.                                     importo          conto"
        Me.LabImportoRit.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        ' 
        ' RitR1A
        ' 
        Me.RitR1A.BackColor = System.Drawing.Color.Transparent
        Me.RitR1A.Location = New System.Drawing.Point(3, 23)
        Me.RitR1A.Name = "RitR1A"
        Me.RitR1A.Size = New System.Drawing.Size(143, 23)
        Me.RitR1A.TabIndex = 317
        Me.RitR1A.Value = ""
        Me.RitR1A.zAllineaDx = False
        Me.RitR1A.zCaption = "RitR1A"
        Me.RitR1A.zColoreBlu = False
        Me.RitR1A.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.RitR1A.zEsceAncheSeNonEsiste = False
        Me.RitR1A.zEventoBinocolo = False
        Me.RitR1A.zINIfile = ""
        Me.RitR1A.zLunCod = 33
        Me.RitR1A.zLunLabel = 0
        Me.RitR1A.zMaiuscolo = True
        Me.RitR1A.zMaxLength = 32767
        Me.RitR1A.zNomeCampoDescr = "descrizione"
        Me.RitR1A.zNomeCampoDescr1 = ""
        Me.RitR1A.zNomeCampoField = ""
        Me.RitR1A.zNomeCampoIngresso = "cod"
        Me.RitR1A.zObbligatorio = False
        Me.RitR1A.zOrderBy = "cod"
        Me.RitR1A.zOrdineDescrescente = False
        Me.RitR1A.zPriorita = 0
        Me.RitR1A.zRecordSource = "Select * from zRitenute"
        Me.RitR1A.zRsData = ""
        Me.RitR1A.zSt = Nothing
        Me.RitR1A.zTipo = GetType(String)
        Me.RitR1A.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR1A.zTrePt = False
        ' 
        ' pEliminaRiga
        ' 
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(629, 171)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(91, 28)
        Me.pEliminaRiga.TabIndex = 326
        Me.pEliminaRiga.Text = "Elimina riga"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.RimuoviRiga
        Me.pEliminaRiga.zTred = False
        ' 
        ' TotFat
        ' 
        Me.TotFat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotFat.Location = New System.Drawing.Point(648, 271)
        Me.TotFat.Name = "TotFat"
        Me.TotFat.Size = New System.Drawing.Size(150, 20)
        Me.TotFat.TabIndex = 44
        Me.TotFat.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.TotFat.zCaption = "tot.lordo"
        Me.TotFat.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotFat.ZLarghezza = 0
        Me.TotFat.zMaschera = "#,###,##0.00"
        ' 
        ' CfpA
        ' 
        Me.CfpA.BackColor = System.Drawing.Color.Transparent
        Me.CfpA.Location = New System.Drawing.Point(296, 138)
        Me.CfpA.Name = "CfpA"
        Me.CfpA.Size = New System.Drawing.Size(88, 20)
        Me.CfpA.TabIndex = 49
        Me.CfpA.Value = ""
        Me.CfpA.Visible = False
        Me.CfpA.zAllineaDx = False
        Me.CfpA.zCaption = "CfpA"
        Me.CfpA.zColoreBlu = False
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CfpA.zLunLabel = 60
        Me.CfpA.zMaiuscolo = False
        Me.CfpA.zMaxDecimali = -1
        Me.CfpA.zMaxLength = 32767
        Me.CfpA.zMultiLine = False
        Me.CfpA.zNomeCampoField = Nothing
        Me.CfpA.zNumDecimali = 2
        Me.CfpA.zPriorita = 0
        Me.CfpA.zRsData = "tainte"
        Me.CfpA.zTipo = GetType(String)
        ' 
        ' CfpD
        ' 
        Me.CfpD.BackColor = System.Drawing.Color.Transparent
        Me.CfpD.Location = New System.Drawing.Point(41, 138)
        Me.CfpD.Name = "CfpD"
        Me.CfpD.Size = New System.Drawing.Size(80, 20)
        Me.CfpD.TabIndex = 47
        Me.CfpD.Value = ""
        Me.CfpD.Visible = False
        Me.CfpD.zAllineaDx = False
        Me.CfpD.zCaption = "CfpD"
        Me.CfpD.zColoreBlu = False
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CfpD.zLunLabel = 60
        Me.CfpD.zMaiuscolo = False
        Me.CfpD.zMaxDecimali = -1
        Me.CfpD.zMaxLength = 32767
        Me.CfpD.zMultiLine = False
        Me.CfpD.zNomeCampoField = Nothing
        Me.CfpD.zNumDecimali = 2
        Me.CfpD.zPriorita = 0
        Me.CfpD.zRsData = "tainte"
        Me.CfpD.zTipo = GetType(String)
        ' 
        ' TotIva
        ' 
        Me.TotIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIva.Location = New System.Drawing.Point(526, 270)
        Me.TotIva.Name = "TotIva"
        Me.TotIva.Size = New System.Drawing.Size(116, 20)
        Me.TotIva.TabIndex = 42
        Me.TotIva.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIva.zCaption = "iva"
        Me.TotIva.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotIva.ZLarghezza = 0
        Me.TotIva.zMaschera = "#,###,##0.00"
        ' 
        ' ContoD
        ' 
        Me.ContoD.BackColor = System.Drawing.Color.Transparent
        Me.ContoD.Location = New System.Drawing.Point(127, 138)
        Me.ContoD.Name = "ContoD"
        Me.ContoD.Size = New System.Drawing.Size(150, 20)
        Me.ContoD.TabIndex = 46
        Me.ContoD.Value = ""
        Me.ContoD.Visible = False
        Me.ContoD.zAllineaDx = False
        Me.ContoD.zCaption = "ContoD"
        Me.ContoD.zColoreBlu = False
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoD.zLunLabel = 60
        Me.ContoD.zMaiuscolo = False
        Me.ContoD.zMaxDecimali = -1
        Me.ContoD.zMaxLength = 32767
        Me.ContoD.zMultiLine = False
        Me.ContoD.zNomeCampoField = Nothing
        Me.ContoD.zNumDecimali = 2
        Me.ContoD.zPriorita = 0
        Me.ContoD.zRsData = "tainte"
        Me.ContoD.zTipo = GetType(String)
        ' 
        ' TotImponibile
        ' 
        Me.TotImponibile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotImponibile.Location = New System.Drawing.Point(369, 270)
        Me.TotImponibile.Name = "TotImponibile"
        Me.TotImponibile.Size = New System.Drawing.Size(151, 20)
        Me.TotImponibile.TabIndex = 41
        Me.TotImponibile.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.TotImponibile.zCaption = "imponib."
        Me.TotImponibile.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotImponibile.ZLarghezza = 0
        Me.TotImponibile.zMaschera = "#,###,##0.00"
        ' 
        ' ContoA
        ' 
        Me.ContoA.BackColor = System.Drawing.Color.Transparent
        Me.ContoA.Location = New System.Drawing.Point(390, 138)
        Me.ContoA.Name = "ContoA"
        Me.ContoA.Size = New System.Drawing.Size(150, 20)
        Me.ContoA.TabIndex = 45
        Me.ContoA.Value = ""
        Me.ContoA.Visible = False
        Me.ContoA.zAllineaDx = False
        Me.ContoA.zCaption = "ContoA"
        Me.ContoA.zColoreBlu = False
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.ContoA.zLunLabel = 60
        Me.ContoA.zMaiuscolo = False
        Me.ContoA.zMaxDecimali = -1
        Me.ContoA.zMaxLength = 32767
        Me.ContoA.zMultiLine = False
        Me.ContoA.zNomeCampoField = Nothing
        Me.ContoA.zNumDecimali = 2
        Me.ContoA.zPriorita = 0
        Me.ContoA.zRsData = "tainte"
        Me.ContoA.zTipo = GetType(String)
        ' 
        ' PNuovaRiga
        ' 
        Me.PNuovaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRiga.Location = New System.Drawing.Point(15, 459)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 200
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.AggiungiRiga
        Me.PNuovaRiga.zTred = False
        ' 
        ' GrigliaRigheIva
        ' 
        Me.GrigliaRigheIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.GrigliaRigheIva.Location = New System.Drawing.Point(16, 68)
        Me.GrigliaRigheIva.Name = "GrigliaRigheIva"
        Me.GrigliaRigheIva.Size = New System.Drawing.Size(783, 197)
        Me.GrigliaRigheIva.TabIndex = 201
        Me.GrigliaRigheIva.zAbilitaFiltra = False
        Me.GrigliaRigheIva.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheIva.zAlternateColor = False
        Me.GrigliaRigheIva.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheIva.zCaption = "registrazione iva"
        Me.GrigliaRigheIva.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheIva.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheIva.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheIva.ZOrderBy = Nothing
        Me.GrigliaRigheIva.zOrdineDescrescente = False
        Me.GrigliaRigheIva.ZRecordSource = Nothing
        Me.GrigliaRigheIva.zSpessoreBordo = 1
        Me.GrigliaRigheIva.ZTabTemp = ""
        Me.GrigliaRigheIva.zTred = False
        Me.GrigliaRigheIva.zValoreIniziale = Nothing
        ' 
        ' GrigliaRigheMov
        ' 
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(15, 291)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(781, 162)
        Me.GrigliaRigheMov.TabIndex = 202
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheMov.zCaption = "registrazione contabile"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheMov.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheMov.ZOrderBy = Nothing
        Me.GrigliaRigheMov.zOrdineDescrescente = False
        Me.GrigliaRigheMov.ZRecordSource = Nothing
        Me.GrigliaRigheMov.zSpessoreBordo = 1
        Me.GrigliaRigheMov.ZTabTemp = ""
        Me.GrigliaRigheMov.zTred = False
        Me.GrigliaRigheMov.zValoreIniziale = Nothing
        ' 
        ' TotIvaInd
        ' 
        Me.TotIvaInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotIvaInd.Location = New System.Drawing.Point(788, 268)
        Me.TotIvaInd.Name = "TotIvaInd"
        Me.TotIvaInd.Size = New System.Drawing.Size(144, 20)
        Me.TotIvaInd.TabIndex = 43
        Me.TotIvaInd.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.TotIvaInd.Visible = False
        Me.TotIvaInd.zCaption = "iva n.d."
        Me.TotIvaInd.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotIvaInd.ZLarghezza = 0
        Me.TotIvaInd.zMaschera = "#,###,##0.00"
        ' 
        ' TotDiControllo
        ' 
        Me.TotDiControllo.BackColor = System.Drawing.Color.Transparent
        Me.TotDiControllo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.TotDiControllo.Location = New System.Drawing.Point(398, 539)
        Me.TotDiControllo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.TotDiControllo.Name = "TotDiControllo"
        Me.TotDiControllo.Size = New System.Drawing.Size(196, 23)
        Me.TotDiControllo.TabIndex = 799
        Me.TotDiControllo.Value = ""
        Me.TotDiControllo.zAllineaDx = False
        Me.TotDiControllo.zCaption = "totale di controllo"
        Me.TotDiControllo.zColoreBlu = False
        Me.TotDiControllo.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotDiControllo.zLunLabel = 115
        Me.TotDiControllo.zMaiuscolo = False
        Me.TotDiControllo.zMaxDecimali = -1
        Me.TotDiControllo.zMaxLength = 32767
        Me.TotDiControllo.zMultiLine = False
        Me.TotDiControllo.zNomeCampoField = Nothing
        Me.TotDiControllo.zNumDecimali = 2
        Me.TotDiControllo.zPriorita = 0
        Me.TotDiControllo.zRsData = ""
        Me.TotDiControllo.zTipo = GetType(Decimal)
        ' 
        ' TotRitenuta
        ' 
        Me.TotRitenuta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotRitenuta.Location = New System.Drawing.Point(838, 295)
        Me.TotRitenuta.Name = "TotRitenuta"
        Me.TotRitenuta.Size = New System.Drawing.Size(146, 20)
        Me.TotRitenuta.TabIndex = 45
        Me.TotRitenuta.Value = New System.Decimal(New Integer() {0, 0, 0, 0})
        Me.TotRitenuta.Visible = False
        Me.TotRitenuta.zCaption = "ritenuta"
        Me.TotRitenuta.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.TotRitenuta.ZLarghezza = 0
        Me.TotRitenuta.zMaschera = "#,###,##0.00"
        ' 
        ' CodRipAcq
        ' 
        Me.CodRipAcq.BackColor = System.Drawing.Color.Transparent
        Me.CodRipAcq.Location = New System.Drawing.Point(704, 18)
        Me.CodRipAcq.Name = "CodRipAcq"
        Me.CodRipAcq.Size = New System.Drawing.Size(58, 20)
        Me.CodRipAcq.TabIndex = 327
        Me.CodRipAcq.Value = ""
        Me.CodRipAcq.zAllineaDx = False
        Me.CodRipAcq.zCaption = "CodRipAcq"
        Me.CodRipAcq.zColoreBlu = False
        Me.CodRipAcq.zDimensione = BrariZa.Varie.Dimensioni.CodArticolo
        Me.CodRipAcq.zEsceAncheSeNonEsiste = False
        Me.CodRipAcq.zEventoBinocolo = False
        Me.CodRipAcq.zINIfile = ""
        Me.CodRipAcq.zLunCod = 35
        Me.CodRipAcq.zLunLabel = 0
        Me.CodRipAcq.zMaiuscolo = True
        Me.CodRipAcq.zMaxLength = 32767
        Me.CodRipAcq.zNomeCampoDescr = "descrizione"
        Me.CodRipAcq.zNomeCampoDescr1 = ""
        Me.CodRipAcq.zNomeCampoField = ""
        Me.CodRipAcq.zNomeCampoIngresso = "cod"
        Me.CodRipAcq.zObbligatorio = False
        Me.CodRipAcq.zOrderBy = "cod"
        Me.CodRipAcq.zOrdineDescrescente = False
        Me.CodRipAcq.zPriorita = 0
        Me.CodRipAcq.zRecordSource = "Select * from CodiciRipAcq"
        Me.CodRipAcq.zRsData = "TaRigheIva"
        Me.CodRipAcq.zSt = Nothing
        Me.CodRipAcq.zTipo = GetType(String)
        Me.CodRipAcq.zTitolo = "Ricerca codici ripartizione acquisti"
        Me.CodRipAcq.zTrePt = False
        ' 
        ' RegistrazioneCorrispettivi
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 586)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TotRitenuta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "RegistrazioneCorrispettivi"
        Me.Tag = "NOTAB"
        Me.Text = "Registrazione in blocco mensile dei corrispettivi giornalieri"
        TabControl1.ResumeLayout(False)
        TabNuovoApri.ResumeLayout(False)
        Frame1.ResumeLayout(False)
        Frame1.PerformLayout()
        Frame3.ResumeLayout(False)
        Frame3.PerformLayout()
        TabInserimentoDati.ResumeLayout(False)
        TabInserimentoDati.PerformLayout()
        TabControlInserimentoDati.ResumeLayout(False)
        TabDati1.ResumeLayout(False)
        Frame5.ResumeLayout(False)
        Frame5.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        PanelDtIncasso.ResumeLayout(False)
        PanelDtIncasso.PerformLayout()
        TabDati5.ResumeLayout(False)
        Frame6.ResumeLayout(False)
        Frame6.PerformLayout()
        FrameRigaScad.ResumeLayout(False)
        FramePagamento.ResumeLayout(False)
        TabDati4.ResumeLayout(False)
        Frame7.ResumeLayout(False)
        Frame7.PerformLayout()
        FrameRevChargeAutofattura.ResumeLayout(False)
        FrameRevChargeCosto.ResumeLayout(False)
        TabDati2.ResumeLayout(False)
        Frame4.ResumeLayout(False)
        FrameRigaIva.ResumeLayout(False)
        FrameImponibile.ResumeLayout(False)
        FrameImponibile.PerformLayout()
        PanelIvaInd.ResumeLayout(False)
        PanelIvaInd.PerformLayout()
        PanelTotLordo.ResumeLayout(False)
        PanelTotLordo.PerformLayout()
        PanelImponibileIva.ResumeLayout(False)
        PanelImponibileIva.PerformLayout()
        FrameContropartite.ResumeLayout(False)
        FrameContropartite.PerformLayout()
        PanelControp.ResumeLayout(False)
        PanelControp.PerformLayout()
        PanelControp2e3.ResumeLayout(False)
        PanelRit.ResumeLayout(False)
        PanelRit.PerformLayout()
        ResumeLayout(False)
    End Sub
End Class
