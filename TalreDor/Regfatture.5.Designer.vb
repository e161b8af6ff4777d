Partial Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart7()
        Me.nl.Enabled = False
        Me.nl.Location = New System.Drawing.Point(796, 210)
        Me.nl.Name = "nl"
        Me.nl.Size = New System.Drawing.Size(37, 18)
        Me.nl.TabIndex = 46
        Me.nl.Value = ""
        Me.nl.zAllineaDx = False
        Me.nl.zCaption = "nl"
        Me.nl.zColoreBlu = False
        Me.nl.zDimensione = BrariZa.Varie.Dimensioni.Minimum
        Me.nl.zLunLabel = 0
        Me.nl.zMaiuscolo = False
        Me.nl.zMaxDecimali = -1
        Me.nl.zMaxLength = 32767
        Me.nl.zMultiLine = False
        Me.nl.zNomeCampoField = Nothing
        Me.nl.zNumDecimali = 0
        Me.nl.zPriorita = 0
        Me.nl.zRsData = "TaRigheIva"
        Me.nl.zTipo = GetType(String)
        Me.nl.zToolTipDescrizione = Nothing
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(796, 225)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(37, 18)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Minimum
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 0
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheIva"
        Me.Posi.zTipo = GetType(String)
        Me.Posi.zToolTipDescrizione = Nothing
        '
        'FrameImponibile
        '
        Me.FrameImponibile.Controls.Add(Me.PanelTotLordo)
        Me.FrameImponibile.Controls.Add(Me.PanelImponibileIva)
        Me.FrameImponibile.Controls.Add(Me.PanelIvaInd)
        Me.FrameImponibile.Controls.Add(Me.CodIva)
        Me.FrameImponibile.Controls.Add(Me.Label4)
        Me.FrameImponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImponibile.Location = New System.Drawing.Point(14, 18)
        Me.FrameImponibile.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImponibile.Name = "FrameImponibile"
        Me.FrameImponibile.Size = New System.Drawing.Size(833, 63)
        Me.FrameImponibile.TabIndex = 45
        Me.FrameImponibile.zCaption = ""
        Me.FrameImponibile.zColore = System.Drawing.Color.Transparent
        Me.FrameImponibile.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameImponibile.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImponibile.zSpessoreBordo = 1
        Me.FrameImponibile.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImponibile.zTred = False
        '
        'PanelTotLordo
        '
        Me.PanelTotLordo.Controls.Add(Me.TotLordo)
        Me.PanelTotLordo.Controls.Add(Me.LabTotLordo)
        Me.PanelTotLordo.Location = New System.Drawing.Point(348, 7)
        Me.PanelTotLordo.Name = "PanelTotLordo"
        Me.PanelTotLordo.Size = New System.Drawing.Size(91, 47)
        Me.PanelTotLordo.TabIndex = 50
        '
        'TotLordo
        '
        Me.TotLordo.BackColor = System.Drawing.Color.Transparent
        Me.TotLordo.Location = New System.Drawing.Point(3, 21)
        Me.TotLordo.Name = "TotLordo"
        Me.TotLordo.Size = New System.Drawing.Size(84, 23)
        Me.TotLordo.TabIndex = 17
        Me.TotLordo.Value = ""
        Me.TotLordo.zAllineaDx = True
        Me.TotLordo.zCaption = "totale lordo"
        Me.TotLordo.zColoreBlu = False
        Me.TotLordo.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.TotLordo.zLunLabel = 0
        Me.TotLordo.zMaiuscolo = False
        Me.TotLordo.zMaxDecimali = -1
        Me.TotLordo.zMaxLength = 32767
        Me.TotLordo.zMultiLine = False
        Me.TotLordo.zNomeCampoField = Nothing
        Me.TotLordo.zNumDecimali = 0
        Me.TotLordo.zPriorita = 0
        Me.TotLordo.zRsData = "TaRigheIva"
        Me.TotLordo.zTipo = GetType(Decimal)
        Me.TotLordo.zToolTipDescrizione = Nothing
        '
        'LabTotLordo
        '
        Me.LabTotLordo.AutoSize = True
        Me.LabTotLordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabTotLordo.Location = New System.Drawing.Point(3, 1)
        Me.LabTotLordo.Name = "LabTotLordo"
        Me.LabTotLordo.Size = New System.Drawing.Size(79, 17)
        Me.LabTotLordo.TabIndex = 47
        Me.LabTotLordo.Text = "totale lordo"
        Me.LabTotLordo.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'PanelImponibileIva
        '
        Me.PanelImponibileIva.Controls.Add(Me.PScorpora)
        Me.PanelImponibileIva.Controls.Add(Me.Imponibile)
        Me.PanelImponibileIva.Controls.Add(Me.pCalcolaIva)
        Me.PanelImponibileIva.Controls.Add(Me.Iva)
        Me.PanelImponibileIva.Controls.Add(Me.Label5)
        Me.PanelImponibileIva.Controls.Add(Me.Label7)
        Me.PanelImponibileIva.Location = New System.Drawing.Point(442, 7)
        Me.PanelImponibileIva.Name = "PanelImponibileIva"
        Me.PanelImponibileIva.Size = New System.Drawing.Size(277, 51)
        Me.PanelImponibileIva.TabIndex = 49
        '
        'PScorpora
        '
        Me.PScorpora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PScorpora.ForeColor = System.Drawing.Color.Black
        Me.PScorpora.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PScorpora.Location = New System.Drawing.Point(0, 14)
        Me.PScorpora.Name = "PScorpora"
        Me.PScorpora.Size = New System.Drawing.Size(50, 35)
        Me.PScorpora.TabIndex = 42
        Me.PScorpora.Text = "scor- pora"
        Me.PScorpora.UseVisualStyleBackColor = True
        Me.PScorpora.zTipo = BrariZa.Bottone.TipiBottone.ToolBar
        Me.PScorpora.zTred = False
        '
        'Imponibile
        '
        Me.Imponibile.BackColor = System.Drawing.Color.Transparent
        Me.Imponibile.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Imponibile.Location = New System.Drawing.Point(54, 23)
        Me.Imponibile.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(84, 24)
        Me.Imponibile.TabIndex = 13
        Me.Imponibile.Value = ""
        Me.Imponibile.zAllineaDx = False
        Me.Imponibile.zCaption = "Imponibile"
        Me.Imponibile.zColoreBlu = False
        Me.Imponibile.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.Imponibile.zLunLabel = 0
        Me.Imponibile.zMaiuscolo = False
        Me.Imponibile.zMaxDecimali = -1
        Me.Imponibile.zMaxLength = 32767
        Me.Imponibile.zMultiLine = False
        Me.Imponibile.zNomeCampoField = Nothing
        Me.Imponibile.zNumDecimali = 0
        Me.Imponibile.zPriorita = 0
        Me.Imponibile.zRsData = "TaRigheIva"
        Me.Imponibile.zTipo = GetType(String)
        Me.Imponibile.zToolTipDescrizione = Nothing
        '
        'pCalcolaIva
        '
        Me.pCalcolaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pCalcolaIva.ForeColor = System.Drawing.Color.Black
        Me.pCalcolaIva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pCalcolaIva.Location = New System.Drawing.Point(140, 14)
        Me.pCalcolaIva.Name = "pCalcolaIva"
        Me.pCalcolaIva.Size = New System.Drawing.Size(50, 34)
        Me.pCalcolaIva.TabIndex = 46
        Me.pCalcolaIva.Text = "calcola iva"
        Me.pCalcolaIva.UseVisualStyleBackColor = True
        Me.pCalcolaIva.zTipo = BrariZa.Bottone.TipiBottone.ToolBar
        Me.pCalcolaIva.zTred = False
        '
        'Iva
        '
        Me.Iva.BackColor = System.Drawing.Color.Transparent
        Me.Iva.Location = New System.Drawing.Point(196, 23)
        Me.Iva.Name = "Iva"
        Me.Iva.Size = New System.Drawing.Size(77, 24)
        Me.Iva.TabIndex = 14
        Me.Iva.Value = ""
        Me.Iva.zAllineaDx = False
        Me.Iva.zCaption = "Iva"
        Me.Iva.zColoreBlu = False
        Me.Iva.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.Iva.zLunLabel = 0
        Me.Iva.zMaiuscolo = False
        Me.Iva.zMaxDecimali = -1
        Me.Iva.zMaxLength = 32767
        Me.Iva.zMultiLine = False
        Me.Iva.zNomeCampoField = Nothing
        Me.Iva.zNumDecimali = 0
        Me.Iva.zPriorita = 0
        Me.Iva.zRsData = "TaRigheIva"
        Me.Iva.zTipo = GetType(String)
        Me.Iva.zToolTipDescrizione = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(55, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 17)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Imponibile"
        Me.Label5.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(196, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 17)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Iva"
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'PanelIvaInd
        '
        Me.PanelIvaInd.Controls.Add(Me.Label8)
        Me.PanelIvaInd.Controls.Add(Me.IvaInd)
        Me.PanelIvaInd.Location = New System.Drawing.Point(718, 8)
        Me.PanelIvaInd.Name = "PanelIvaInd"
        Me.PanelIvaInd.Size = New System.Drawing.Size(90, 50)
        Me.PanelIvaInd.TabIndex = 48
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(3, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 17)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Iva non ded."
        Me.Label8.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'IvaInd
        '
        Me.IvaInd.BackColor = System.Drawing.Color.Transparent
        Me.IvaInd.Location = New System.Drawing.Point(3, 21)
        Me.IvaInd.Name = "IvaInd"
        Me.IvaInd.Size = New System.Drawing.Size(84, 23)
        Me.IvaInd.TabIndex = 15
        Me.IvaInd.Value = ""
        Me.IvaInd.zAllineaDx = False
        Me.IvaInd.zCaption = "Iva non deducib."
        Me.IvaInd.zColoreBlu = False
        Me.IvaInd.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.IvaInd.zLunLabel = 0
        Me.IvaInd.zMaiuscolo = False
        Me.IvaInd.zMaxDecimali = -1
        Me.IvaInd.zMaxLength = 32767
        Me.IvaInd.zMultiLine = False
        Me.IvaInd.zNomeCampoField = Nothing
        Me.IvaInd.zNumDecimali = 0
        Me.IvaInd.zPriorita = 0
        Me.IvaInd.zRsData = "TaRigheIva"
        Me.IvaInd.zTipo = GetType(String)
        Me.IvaInd.zToolTipDescrizione = Nothing
        '
        'CodIva
        '
        Me.CodIva.BackColor = System.Drawing.Color.Transparent
        Me.CodIva.Location = New System.Drawing.Point(7, 28)
        Me.CodIva.Name = "CodIva"
        Me.CodIva.Size = New System.Drawing.Size(332, 24)
        Me.CodIva.TabIndex = 16
        Me.CodIva.Value = ""
        Me.CodIva.zAllineaDx = False
        Me.CodIva.zCaption = "codice iva"
        Me.CodIva.zColoreBlu = False
        Me.CodIva.zDimensione = BrariZa.Varie.Dimensioni.Large
        Me.CodIva.zEsceAncheSeNonEsiste = False
        Me.CodIva.zEventoBinocolo = False
        Me.CodIva.zINIfile = ""
        Me.CodIva.zLunCod = 50
        Me.CodIva.zLunLabel = 0
        Me.CodIva.zMaiuscolo = True
        Me.CodIva.zMaxLength = 32767
        Me.CodIva.zNomeCampoDescr = "descrizione"
        Me.CodIva.zNomeCampoDescr1 = ""
        Me.CodIva.zNomeCampoField = ""
        Me.CodIva.zNomeCampoIngresso = "cod"
        Me.CodIva.zObbligatorio = False
        Me.CodIva.zOrderBy = "cod"
        Me.CodIva.zOrdineDescrescente = False
        Me.CodIva.zPriorita = 0
        Me.CodIva.zRecordSource = "Select * from zCodiciIva"
        Me.CodIva.zRsData = "TaRigheIva"
        Me.CodIva.zSt = Nothing
        Me.CodIva.zTipo = GetType(String)
        Me.CodIva.zTitolo = "Ricerca codici iva"
        Me.CodIva.zToolTipDescrizione = Nothing
        Me.CodIva.zTrePt = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(10, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "codice iva"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'FrameContropartite
        '
        Me.FrameContropartite.Controls.Add(Me.CheckRit)
        Me.FrameContropartite.Controls.Add(Me.PanelRit)
        Me.FrameContropartite.Controls.Add(Me.Label11)
        Me.FrameContropartite.Controls.Add(Me.Label111)
        Me.FrameContropartite.Controls.Add(Me.ContoR2)
        Me.FrameContropartite.Controls.Add(Me.ContoR1)
        Me.FrameContropartite.Controls.Add(Me.ImportoR3)
        Me.FrameContropartite.Controls.Add(Me.cfpR3)
        Me.FrameContropartite.Controls.Add(Me.ContoR3)
        Me.FrameContropartite.Controls.Add(Me.ImportoR2)
        Me.FrameContropartite.Controls.Add(Me.cfpR2)
        Me.FrameContropartite.Controls.Add(Me.ImportoR1)
        Me.FrameContropartite.Controls.Add(Me.cfpR1)
        Me.FrameContropartite.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContropartite.Location = New System.Drawing.Point(14, 82)
        Me.FrameContropartite.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameContropartite.Name = "FrameContropartite"
        Me.FrameContropartite.Size = New System.Drawing.Size(833, 121)
        Me.FrameContropartite.TabIndex = 44
        Me.FrameContropartite.zCaption = ""
        Me.FrameContropartite.zColore = System.Drawing.Color.Transparent
        Me.FrameContropartite.zColoreLabel = System.Drawing.Color.Silver
        Me.FrameContropartite.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameContropartite.zSpessoreBordo = 1
        Me.FrameContropartite.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameContropartite.zTred = False
        '
        'CheckRit
        '
        Me.CheckRit.AutoSize = True
        Me.CheckRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckRit.Location = New System.Drawing.Point(596, 7)
        Me.CheckRit.Name = "CheckRit"
        Me.CheckRit.Size = New System.Drawing.Size(75, 22)
        Me.CheckRit.TabIndex = 52
        Me.CheckRit.Text = "ritenuta"
        Me.CheckRit.UseVisualStyleBackColor = True
        '
        'PanelRit
        '
        Me.PanelRit.Controls.Add(Me.ImpRitR1)
        Me.PanelRit.Controls.Add(Me.ImpRitR3)
        Me.PanelRit.Controls.Add(Me.RitR3)
        Me.PanelRit.Controls.Add(Me.LabImportoRit)
        Me.PanelRit.Controls.Add(Me.ImpRitR2)
        Me.PanelRit.Controls.Add(Me.RitR2)
        Me.PanelRit.Controls.Add(Me.RitR1)
        Me.PanelRit.Location = New System.Drawing.Point(591, 6)
        Me.PanelRit.Name = "PanelRit"
        Me.PanelRit.Size = New System.Drawing.Size(239, 105)
        Me.PanelRit.TabIndex = 53
        '
        'ImpRitR1
        '
        Me.ImpRitR1.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR1.Location = New System.Drawing.Point(153, 21)
        Me.ImpRitR1.Name = "ImpRitR1"
        Me.ImpRitR1.Size = New System.Drawing.Size(70, 24)
        Me.ImpRitR1.TabIndex = 43
        Me.ImpRitR1.Value = ""
        Me.ImpRitR1.zAllineaDx = False
        Me.ImpRitR1.zCaption = "Importo Ritenuta 1"
        Me.ImpRitR1.zColoreBlu = False
        Me.ImpRitR1.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.ImpRitR1.zLunLabel = 0
        Me.ImpRitR1.zMaiuscolo = False
        Me.ImpRitR1.zMaxDecimali = -1
        Me.ImpRitR1.zMaxLength = 32767
        Me.ImpRitR1.zMultiLine = False
        Me.ImpRitR1.zNomeCampoField = Nothing
        Me.ImpRitR1.zNumDecimali = 2
        Me.ImpRitR1.zPriorita = 0
        Me.ImpRitR1.zRsData = ""
        Me.ImpRitR1.zTipo = GetType(Decimal)
        Me.ImpRitR1.zToolTipDescrizione = Nothing
        '
        'ImpRitR3
        '
        Me.ImpRitR3.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR3.Location = New System.Drawing.Point(153, 77)
        Me.ImpRitR3.Name = "ImpRitR3"
        Me.ImpRitR3.Size = New System.Drawing.Size(70, 24)
        Me.ImpRitR3.TabIndex = 47
        Me.ImpRitR3.Value = ""
        Me.ImpRitR3.zAllineaDx = False
        Me.ImpRitR3.zCaption = "Importo Ritenuta 3"
        Me.ImpRitR3.zColoreBlu = False
        Me.ImpRitR3.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.ImpRitR3.zLunLabel = 0
        Me.ImpRitR3.zMaiuscolo = False
        Me.ImpRitR3.zMaxDecimali = -1
        Me.ImpRitR3.zMaxLength = 32767
        Me.ImpRitR3.zMultiLine = False
        Me.ImpRitR3.zNomeCampoField = Nothing
        Me.ImpRitR3.zNumDecimali = 2
        Me.ImpRitR3.zPriorita = 0
        Me.ImpRitR3.zRsData = ""
        Me.ImpRitR3.zTipo = GetType(Decimal)
        Me.ImpRitR3.zToolTipDescrizione = Nothing
        '
        'RitR3
        '
        Me.RitR3.BackColor = System.Drawing.Color.Transparent
        Me.RitR3.Location = New System.Drawing.Point(7, 74)
        Me.RitR3.Name = "RitR3"
        Me.RitR3.Size = New System.Drawing.Size(140, 24)
        Me.RitR3.TabIndex = 46
        Me.RitR3.Value = ""
        Me.RitR3.zAllineaDx = False
        Me.RitR3.zCaption = "codice ritenuta 3"
        Me.RitR3.zColoreBlu = False
        Me.RitR3.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.RitR3.zEsceAncheSeNonEsiste = False
        Me.RitR3.zEventoBinocolo = False
        Me.RitR3.zINIfile = ""
        Me.RitR3.zLunCod = 30
        Me.RitR3.zLunLabel = 0
        Me.RitR3.zMaiuscolo = True
        Me.RitR3.zMaxLength = 32767
        Me.RitR3.zNomeCampoDescr = "descrizione"
        Me.RitR3.zNomeCampoDescr1 = ""
        Me.RitR3.zNomeCampoField = ""
        Me.RitR3.zNomeCampoIngresso = "cod"
        Me.RitR3.zObbligatorio = False
        Me.RitR3.zOrderBy = "cod"
        Me.RitR3.zOrdineDescrescente = False
        Me.RitR3.zPriorita = 0
        Me.RitR3.zRecordSource = "Select * from zRitenute"
        Me.RitR3.zRsData = ""
        Me.RitR3.zSt = Nothing
        Me.RitR3.zTipo = GetType(String)
        Me.RitR3.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR3.zToolTipDescrizione = Nothing
        Me.RitR3.zTrePt = True
        '
        'LabImportoRit
        '
        Me.LabImportoRit.AutoSize = True
        Me.LabImportoRit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabImportoRit.Location = New System.Drawing.Point(152, 3)
        Me.LabImportoRit.Name = "LabImportoRit"
        Me.LabImportoRit.Size = New System.Drawing.Size(55, 17)
        Me.LabImportoRit.TabIndex = 51
        Me.LabImportoRit.Text = "importo"
        Me.LabImportoRit.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'ImpRitR2
        '
        Me.ImpRitR2.BackColor = System.Drawing.Color.Transparent
        Me.ImpRitR2.Location = New System.Drawing.Point(153, 49)
        Me.ImpRitR2.Name = "ImpRitR2"
        Me.ImpRitR2.Size = New System.Drawing.Size(70, 24)
        Me.ImpRitR2.TabIndex = 45
        Me.ImpRitR2.Value = ""
        Me.ImpRitR2.zAllineaDx = False
        Me.ImpRitR2.zCaption = "Importo Ritenuta 2"
        Me.ImpRitR2.zColoreBlu = False
        Me.ImpRitR2.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.ImpRitR2.zLunLabel = 0
        Me.ImpRitR2.zMaiuscolo = False
        Me.ImpRitR2.zMaxDecimali = -1
        Me.ImpRitR2.zMaxLength = 32767
        Me.ImpRitR2.zMultiLine = False
        Me.ImpRitR2.zNomeCampoField = Nothing
        Me.ImpRitR2.zNumDecimali = 2
        Me.ImpRitR2.zPriorita = 0
        Me.ImpRitR2.zRsData = ""
        Me.ImpRitR2.zTipo = GetType(Decimal)
        Me.ImpRitR2.zToolTipDescrizione = Nothing
        '
        'RitR2
        '
        Me.RitR2.BackColor = System.Drawing.Color.Transparent
        Me.RitR2.Location = New System.Drawing.Point(7, 48)
        Me.RitR2.Name = "RitR2"
        Me.RitR2.Size = New System.Drawing.Size(140, 24)
        Me.RitR2.TabIndex = 44
        Me.RitR2.Value = ""
        Me.RitR2.zAllineaDx = False
        Me.RitR2.zCaption = "codice ritenuta 2"
        Me.RitR2.zColoreBlu = False
        Me.RitR2.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.RitR2.zEsceAncheSeNonEsiste = False
        Me.RitR2.zEventoBinocolo = False
        Me.RitR2.zINIfile = ""
        Me.RitR2.zLunCod = 30
        Me.RitR2.zLunLabel = 0
        Me.RitR2.zMaiuscolo = True
        Me.RitR2.zMaxLength = 32767
        Me.RitR2.zNomeCampoDescr = "descrizione"
        Me.RitR2.zNomeCampoDescr1 = ""
        Me.RitR2.zNomeCampoField = ""
        Me.RitR2.zNomeCampoIngresso = "cod"
        Me.RitR2.zObbligatorio = False
        Me.RitR2.zOrderBy = "cod"
        Me.RitR2.zOrdineDescrescente = False
        Me.RitR2.zPriorita = 0
        Me.RitR2.zRecordSource = "Select * from zRitenute"
        Me.RitR2.zRsData = ""
        Me.RitR2.zSt = Nothing
        Me.RitR2.zTipo = GetType(String)
        Me.RitR2.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR2.zToolTipDescrizione = Nothing
        Me.RitR2.zTrePt = True
        '
        'RitR1
        '
        Me.RitR1.BackColor = System.Drawing.Color.Transparent
        Me.RitR1.Location = New System.Drawing.Point(7, 21)
        Me.RitR1.Name = "RitR1"
        Me.RitR1.Size = New System.Drawing.Size(140, 24)
        Me.RitR1.TabIndex = 19
        Me.RitR1.Value = ""
        Me.RitR1.zAllineaDx = False
        Me.RitR1.zCaption = "codice ritenuta 1"
        Me.RitR1.zColoreBlu = False
        Me.RitR1.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.RitR1.zEsceAncheSeNonEsiste = False
        Me.RitR1.zEventoBinocolo = False
        Me.RitR1.zINIfile = ""
        Me.RitR1.zLunCod = 30
        Me.RitR1.zLunLabel = 0
        Me.RitR1.zMaiuscolo = True
        Me.RitR1.zMaxLength = 32767
        Me.RitR1.zNomeCampoDescr = "descrizione"
        Me.RitR1.zNomeCampoDescr1 = ""
        Me.RitR1.zNomeCampoField = ""
        Me.RitR1.zNomeCampoIngresso = "cod"
        Me.RitR1.zObbligatorio = False
        Me.RitR1.zOrderBy = "cod"
        Me.RitR1.zOrdineDescrescente = False
        Me.RitR1.zPriorita = 0
        Me.RitR1.zRecordSource = "Select * from zRitenute"
        Me.RitR1.zRsData = ""
        Me.RitR1.zSt = Nothing
        Me.RitR1.zTipo = GetType(String)
        Me.RitR1.zTitolo = "Inrerrogazione tipi ritenute"
        Me.RitR1.zToolTipDescrizione = Nothing
        Me.RitR1.zTrePt = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label11.Location = New System.Drawing.Point(498, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "importo"
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label111.Location = New System.Drawing.Point(25, 10)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(88, 17)
        Me.Label111.TabIndex = 48
        Me.Label111.Text = "contropartite"
        Me.Label111.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'ContoR2
        '
        Me.ContoR2.BackColor = System.Drawing.Color.Transparent
        Me.ContoR2.Location = New System.Drawing.Point(28, 54)
        Me.ContoR2.Name = "ContoR2"
        Me.ContoR2.Size = New System.Drawing.Size(461, 23)
        Me.ContoR2.TabIndex = 15
        Me.ContoR2.Value = ""
        Me.ContoR2.zAllineaDx = False
        Me.ContoR2.zCaption = "Contropartita 2"
        Me.ContoR2.zColoreBlu = False
        Me.ContoR2.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ContoR2.zToolTipDescrizione = Nothing
        Me.ContoR2.zTrePt = True
        '
        'ContoR1
        '
        Me.ContoR1.BackColor = System.Drawing.Color.Transparent
        Me.ContoR1.Location = New System.Drawing.Point(28, 28)
        Me.ContoR1.Name = "ContoR1"
        Me.ContoR1.Size = New System.Drawing.Size(462, 23)
        Me.ContoR1.TabIndex = 9
        Me.ContoR1.Value = ""
        Me.ContoR1.zAllineaDx = False
        Me.ContoR1.zCaption = "Contropartita 1"
        Me.ContoR1.zColoreBlu = False
        Me.ContoR1.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ContoR1.zToolTipDescrizione = Nothing
        Me.ContoR1.zTrePt = True
        '
        'ImportoR3
        '
        Me.ImportoR3.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR3.Location = New System.Drawing.Point(497, 83)
        Me.ImportoR3.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR3.Name = "ImportoR3"
        Me.ImportoR3.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR3.TabIndex = 20
        Me.ImportoR3.Value = ""
        Me.ImportoR3.zAllineaDx = False
        Me.ImportoR3.zCaption = "importo 3"
        Me.ImportoR3.zColoreBlu = False
        Me.ImportoR3.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ImportoR3.zToolTipDescrizione = Nothing
        '
        'cfpR3
        '
        Me.cfpR3.BackColor = System.Drawing.Color.Transparent
        Me.cfpR3.Location = New System.Drawing.Point(0, 83)
        Me.cfpR3.Name = "cfpR3"
        Me.cfpR3.Size = New System.Drawing.Size(28, 23)
        Me.cfpR3.TabIndex = 19
        Me.cfpR3.Value = ""
        Me.cfpR3.zAllineaDx = False
        Me.cfpR3.zCaption = "RtCombo"
        Me.cfpR3.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.cfpR3.zLunLabel = 4
        Me.cfpR3.zNomeCampoField = "cfp"
        Me.cfpR3.zPriorita = 1
        Me.cfpR3.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR3.zRsData = ""
        Me.cfpR3.zT1Invisible = True
        '
        'ContoR3
        '
        Me.ContoR3.BackColor = System.Drawing.Color.Transparent
        Me.ContoR3.Location = New System.Drawing.Point(28, 82)
        Me.ContoR3.Name = "ContoR3"
        Me.ContoR3.Size = New System.Drawing.Size(462, 23)
        Me.ContoR3.TabIndex = 18
        Me.ContoR3.Value = ""
        Me.ContoR3.zAllineaDx = False
        Me.ContoR3.zCaption = "Contropartita 3"
        Me.ContoR3.zColoreBlu = False
        Me.ContoR3.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ContoR3.zToolTipDescrizione = Nothing
        Me.ContoR3.zTrePt = True
        '
        'ImportoR2
        '
        Me.ImportoR2.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR2.Location = New System.Drawing.Point(497, 55)
        Me.ImportoR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR2.Name = "ImportoR2"
        Me.ImportoR2.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR2.TabIndex = 17
        Me.ImportoR2.Value = ""
        Me.ImportoR2.zAllineaDx = False
        Me.ImportoR2.zCaption = "importo 2"
        Me.ImportoR2.zColoreBlu = False
        Me.ImportoR2.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ImportoR2.zToolTipDescrizione = Nothing
        '
        'cfpR2
        '
        Me.cfpR2.BackColor = System.Drawing.Color.Transparent
        Me.cfpR2.Location = New System.Drawing.Point(0, 55)
        Me.cfpR2.Name = "cfpR2"
        Me.cfpR2.Size = New System.Drawing.Size(28, 23)
        Me.cfpR2.TabIndex = 16
        Me.cfpR2.Value = ""
        Me.cfpR2.zAllineaDx = False
        Me.cfpR2.zCaption = "RtCombo"
        Me.cfpR2.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.cfpR2.zLunLabel = 4
        Me.cfpR2.zNomeCampoField = "cfp"
        Me.cfpR2.zPriorita = 1
        Me.cfpR2.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR2.zRsData = ""
        Me.cfpR2.zT1Invisible = True
        '
        'ImportoR1
        '
        Me.ImportoR1.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR1.Location = New System.Drawing.Point(497, 27)
        Me.ImportoR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR1.Name = "ImportoR1"
        Me.ImportoR1.Size = New System.Drawing.Size(77, 24)
        Me.ImportoR1.TabIndex = 14
        Me.ImportoR1.Value = ""
        Me.ImportoR1.zAllineaDx = False
        Me.ImportoR1.zCaption = "importo 1"
        Me.ImportoR1.zColoreBlu = False
        Me.ImportoR1.zDimensione = BrariZa.Varie.Dimensioni.Normal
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
        Me.ImportoR1.zToolTipDescrizione = Nothing
        '
        'cfpR1
        '
        Me.cfpR1.BackColor = System.Drawing.Color.Transparent
        Me.cfpR1.Location = New System.Drawing.Point(0, 28)
        Me.cfpR1.Name = "cfpR1"
        Me.cfpR1.Size = New System.Drawing.Size(28, 23)
        Me.cfpR1.TabIndex = 10
        Me.cfpR1.Value = ""
        Me.cfpR1.zAllineaDx = False
        Me.cfpR1.zCaption = "RtCombo"
        Me.cfpR1.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.cfpR1.zLunLabel = 4
        Me.cfpR1.zNomeCampoField = "cfp"
        Me.cfpR1.zPriorita = 1
        Me.cfpR1.zRecordSource = "select * from CFP Where Tutti=0"
        Me.cfpR1.zRsData = ""
        Me.cfpR1.zT1Invisible = True
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(692, 217)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(91, 28)
        Me.pEliminaRiga.TabIndex = 41
        Me.pEliminaRiga.Text = "Elimina riga"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.Cancella
        Me.pEliminaRiga.zTred = False
        '
        'PConfermaRiga
        '
        Me.PConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRiga.Location = New System.Drawing.Point(549, 217)
        Me.PConfermaRiga.Name = "PConfermaRiga"
        Me.PConfermaRiga.Size = New System.Drawing.Size(126, 28)
        Me.PConfermaRiga.TabIndex = 40
        Me.PConfermaRiga.Text = "Conferma riga"
        Me.PConfermaRiga.UseVisualStyleBackColor = True
        Me.PConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.Conf
        Me.PConfermaRiga.zTred = False
        '
        'DescrizioneMov
        '
        Me.DescrizioneMov.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneMov.Location = New System.Drawing.Point(14, 210)
        Me.DescrizioneMov.Name = "DescrizioneMov"
        Me.DescrizioneMov.Size = New System.Drawing.Size(298, 35)
        Me.DescrizioneMov.TabIndex = 12
        Me.DescrizioneMov.Value = ""
        Me.DescrizioneMov.zAllineaDx = False
        Me.DescrizioneMov.zCaption = "Descrizione aggiuntiva"
        Me.DescrizioneMov.zColoreBlu = False
        Me.DescrizioneMov.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.DescrizioneMov.zLunLabel = 60
        Me.DescrizioneMov.zMaiuscolo = False
        Me.DescrizioneMov.zMaxDecimali = -1
        Me.DescrizioneMov.zMaxLength = 32767
        Me.DescrizioneMov.zMultiLine = True
        Me.DescrizioneMov.zNomeCampoField = "Descrizione"
        Me.DescrizioneMov.zNumDecimali = 0
        Me.DescrizioneMov.zPriorita = 0
        Me.DescrizioneMov.zRsData = "TaRigheIva"
        Me.DescrizioneMov.zTipo = GetType(String)
        Me.DescrizioneMov.zToolTipDescrizione = Nothing
        '
        'CfpA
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
        Me.CfpA.zDimensione = BrariZa.Varie.Dimensioni.Small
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
        Me.CfpA.zToolTipDescrizione = Nothing
        '
        'CfpD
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
        Me.CfpD.zDimensione = BrariZa.Varie.Dimensioni.Small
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
        Me.CfpD.zToolTipDescrizione = Nothing
        '
        'ContoD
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
        Me.ContoD.zDimensione = BrariZa.Varie.Dimensioni.Small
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
        Me.ContoD.zToolTipDescrizione = Nothing
        '
        'ContoA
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
        Me.ContoA.zDimensione = BrariZa.Varie.Dimensioni.Small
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
        Me.ContoA.zToolTipDescrizione = Nothing
        '
        'PNuovaRiga
        '
        Me.PNuovaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRiga.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRiga.Location = New System.Drawing.Point(16, 471)
        Me.PNuovaRiga.Name = "PNuovaRiga"
        Me.PNuovaRiga.Size = New System.Drawing.Size(125, 28)
        Me.PNuovaRiga.TabIndex = 38
        Me.PNuovaRiga.Text = "Nuova riga"
        Me.PNuovaRiga.UseVisualStyleBackColor = True
        Me.PNuovaRiga.Visible = False
        Me.PNuovaRiga.zTipo = BrariZa.Bottone.TipiBottone.Annulla
        Me.PNuovaRiga.zTred = False
        '
        'GrigliaRigheIva
        '
        Me.GrigliaRigheIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheIva.Location = New System.Drawing.Point(16, 73)
        Me.GrigliaRigheIva.Name = "GrigliaRigheIva"
        Me.GrigliaRigheIva.Size = New System.Drawing.Size(840, 161)
        Me.GrigliaRigheIva.TabIndex = 67
        Me.GrigliaRigheIva.zAbilitaCerca = True
        Me.GrigliaRigheIva.zAbilitaFiltra = False
        Me.GrigliaRigheIva.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheIva.zAlternateColor = False
        Me.GrigliaRigheIva.zBackColorCells = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrigliaRigheIva.zCaption = "registrazione iva"
        Me.GrigliaRigheIva.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheIva.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheIva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheIva.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheIva.ZOrderBy = Nothing
        Me.GrigliaRigheIva.zOrdineDescrescente = False
        Me.GrigliaRigheIva.ZRecordSource = Nothing
        Me.GrigliaRigheIva.zSelezBluConAspRiga = True
        Me.GrigliaRigheIva.zSpessoreBordo = 1
        Me.GrigliaRigheIva.ZTabTemp = ""
        Me.GrigliaRigheIva.zTred = False
        Me.GrigliaRigheIva.zValoreIniziale = Nothing
        '
        'GrigliaRigheMov
        '
        Me.GrigliaRigheMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheMov.Location = New System.Drawing.Point(16, 241)
        Me.GrigliaRigheMov.Name = "GrigliaRigheMov"
        Me.GrigliaRigheMov.Size = New System.Drawing.Size(840, 245)
        Me.GrigliaRigheMov.TabIndex = 68
        Me.GrigliaRigheMov.zAbilitaCerca = True
        Me.GrigliaRigheMov.zAbilitaFiltra = False
        Me.GrigliaRigheMov.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheMov.zAlternateColor = False
        Me.GrigliaRigheMov.zBackColorCells = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrigliaRigheMov.zCaption = "registrazione contabile"
        Me.GrigliaRigheMov.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRigheMov.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaRigheMov.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRigheMov.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheMov.ZOrderBy = Nothing
        Me.GrigliaRigheMov.zOrdineDescrescente = False
        Me.GrigliaRigheMov.ZRecordSource = Nothing
        Me.GrigliaRigheMov.zSelezBluConAspRiga = True
        Me.GrigliaRigheMov.zSpessoreBordo = 1
        Me.GrigliaRigheMov.ZTabTemp = ""
        Me.GrigliaRigheMov.zTred = False
        Me.GrigliaRigheMov.zValoreIniziale = Nothing
        '
        'TabDati3
        '
        Me.TabDati3.Controls.Add(Me.FrameDatiTrasporto)
        Me.TabDati3.Location = New System.Drawing.Point(2, 2)
        Me.TabDati3.Name = "TabDati3"
        Me.TabDati3.Size = New System.Drawing.Size(915, 527)
        Me.TabDati3.TabIndex = 2
        Me.TabDati3.zEnabled = True
        Me.TabDati3.zText = "altro..."
        Me.TabDati3.zVisible = True
        '
        'FrameDatiTrasporto
        '
        Me.FrameDatiTrasporto.Controls.Add(Me.McHelp4)
        Me.FrameDatiTrasporto.Controls.Add(Me.PanelDatiTrasp)
        Me.FrameDatiTrasporto.Controls.Add(Me.PanelScritteVarie)
        Me.FrameDatiTrasporto.Controls.Add(Me.PanelAltriDatiFattElettr)
        Me.FrameDatiTrasporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiTrasporto.Location = New System.Drawing.Point(8, 4)
        Me.FrameDatiTrasporto.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDatiTrasporto.Name = "FrameDatiTrasporto"
        Me.FrameDatiTrasporto.Size = New System.Drawing.Size(896, 519)
        Me.FrameDatiTrasporto.TabIndex = 104
        Me.FrameDatiTrasporto.zCaption = "Altro"
        Me.FrameDatiTrasporto.zColore = System.Drawing.Color.Transparent
        Me.FrameDatiTrasporto.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameDatiTrasporto.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDatiTrasporto.zSpessoreBordo = 0
        Me.FrameDatiTrasporto.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameDatiTrasporto.zTred = False
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(3, 15)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(167, 20)
        Me.McHelp4.TabIndex = 110
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "Clicca quì per istruzioni"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.Minimum
        Me.McHelp4.zFileDaAprire = "RegFatture-McHelp.html#DatiTrasporto"
        '
        'PanelDatiTrasp
        '
        Me.PanelDatiTrasp.AutoScroll = True
        Me.PanelDatiTrasp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDatiTrasp.Controls.Add(Me.InserisciData)
        Me.PanelDatiTrasp.Controls.Add(Me.Label30)
        Me.PanelDatiTrasp.Controls.Add(Me.Colli)
        Me.PanelDatiTrasp.Controls.Add(Me.Label27)
        Me.PanelDatiTrasp.Controls.Add(Me.CauTrasp)
        Me.PanelDatiTrasp.Controls.Add(Me.DescrVettore)
        Me.PanelDatiTrasp.Controls.Add(Me.Vettore)
        Me.PanelDatiTrasp.Controls.Add(Me.Peso)
        Me.PanelDatiTrasp.Controls.Add(Me.Porto)
        Me.PanelDatiTrasp.Controls.Add(Me.DataOraInizio)
        Me.PanelDatiTrasp.Controls.Add(Me.Trasporto)
        Me.PanelDatiTrasp.Controls.Add(Me.DescrAspetto)
        Me.PanelDatiTrasp.Controls.Add(Me.DescrCauTrasp)
        Me.PanelDatiTrasp.Controls.Add(Me.InserisciDataOra)
        Me.PanelDatiTrasp.Controls.Add(Me.Aspetto)
        Me.PanelDatiTrasp.Controls.Add(Me.StDataOra)
        Me.PanelDatiTrasp.Location = New System.Drawing.Point(12, 206)
        Me.PanelDatiTrasp.Name = "PanelDatiTrasp"
        Me.PanelDatiTrasp.Size = New System.Drawing.Size(866, 144)
        Me.PanelDatiTrasp.TabIndex = 328
        '
        'InserisciData
        '
        Me.InserisciData.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.InserisciData.ForeColor = System.Drawing.Color.Black
        Me.InserisciData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.InserisciData.Location = New System.Drawing.Point(236, 122)
        Me.InserisciData.Name = "InserisciData"
        Me.InserisciData.Size = New System.Drawing.Size(62, 35)
        Me.InserisciData.TabIndex = 722
        Me.InserisciData.Text = "ins. data corrente"
        Me.InserisciData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.InserisciData.UseVisualStyleBackColor = True
        Me.InserisciData.zTipo = BrariZa.Bottone.TipiBottone.ToolBarPiccolo
        Me.InserisciData.zTred = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
    End Sub

End Class
