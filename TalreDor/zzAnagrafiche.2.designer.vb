Partial Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla utilizzando l'editor del codice.
    Private Sub InitializeComponentPart3()
        Me.TabDati5.Controls.Add(Me.Frame6)
        Me.TabDati5.Controls.Add(Me.Frame7)
        Me.TabDati5.Location = New System.Drawing.Point(2, 2)
        Me.TabDati5.Name = "TabDati5"
        Me.TabDati5.Size = New System.Drawing.Size(928, 519)
        Me.TabDati5.TabIndex = 4
        Me.TabDati5.zEnabled = True
        Me.TabDati5.zText = "dati predefiniti per documenti"
        Me.TabDati5.zVisible = True
        '
        'Frame11
        '
        Me.Frame11.Controls.Add(Me.RifCliDdt)
        Me.Frame11.Controls.Add(Me.AttenzDdt)
        Me.Frame11.Controls.Add(Me.Label9)
        Me.Frame11.Controls.Add(Me.Varie1Ddt)
        Me.Frame11.Controls.Add(Me.Varie2Ddt)
        Me.Frame11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame11.Location = New System.Drawing.Point(476, 119)
        Me.Frame11.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(439, 143)
        Me.Frame11.TabIndex = 326
        Me.Frame11.zCaption = ""
        Me.Frame11.zColore = System.Drawing.Color.Transparent
        Me.Frame11.zColoreLabel = System.Drawing.Color.Black
        Me.Frame11.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame11.zSpessoreBordo = 1
        Me.Frame11.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame11.zTred = False
        '
        'RifCliDdt
        '
        Me.RifCliDdt.BackColor = System.Drawing.Color.Transparent
        Me.RifCliDdt.Location = New System.Drawing.Point(96, 97)
        Me.RifCliDdt.Name = "RifCliDdt"
        Me.RifCliDdt.Size = New System.Drawing.Size(400, 18)
        Me.RifCliDdt.TabIndex = 322
        Me.RifCliDdt.Value = ""
        Me.RifCliDdt.Visible = False
        Me.RifCliDdt.zAllineaDx = False
        Me.RifCliDdt.zCaption = "Riferimenti cliente"
        Me.RifCliDdt.zColoreBlu = False
        Me.RifCliDdt.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.RifCliDdt.zLunLabel = 90
        Me.RifCliDdt.zMaiuscolo = False
        Me.RifCliDdt.zMaxDecimali = -1
        Me.RifCliDdt.zMaxLength = 32767
        Me.RifCliDdt.zMultiLine = False
        Me.RifCliDdt.zNomeCampoField = ""
        Me.RifCliDdt.zNumDecimali = 0
        Me.RifCliDdt.zPriorita = 0
        Me.RifCliDdt.zRsData = "TaInte"
        Me.RifCliDdt.zTipo = GetType(String)
        Me.RifCliDdt.zToolTipDescrizione = Nothing
        '
        'AttenzDdt
        '
        Me.AttenzDdt.BackColor = System.Drawing.Color.Transparent
        Me.AttenzDdt.Location = New System.Drawing.Point(96, 116)
        Me.AttenzDdt.Name = "AttenzDdt"
        Me.AttenzDdt.Size = New System.Drawing.Size(400, 18)
        Me.AttenzDdt.TabIndex = 321
        Me.AttenzDdt.Value = ""
        Me.AttenzDdt.Visible = False
        Me.AttenzDdt.zAllineaDx = False
        Me.AttenzDdt.zCaption = "Alla c.a. sig. "
        Me.AttenzDdt.zColoreBlu = False
        Me.AttenzDdt.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.AttenzDdt.zLunLabel = 90
        Me.AttenzDdt.zMaiuscolo = False
        Me.AttenzDdt.zMaxDecimali = -1
        Me.AttenzDdt.zMaxLength = 32767
        Me.AttenzDdt.zMultiLine = False
        Me.AttenzDdt.zNomeCampoField = ""
        Me.AttenzDdt.zNumDecimali = 0
        Me.AttenzDdt.zPriorita = 0
        Me.AttenzDdt.zRsData = "TaInte"
        Me.AttenzDdt.zTipo = GetType(String)
        Me.AttenzDdt.zToolTipDescrizione = Nothing
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(69, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(289, 28)
        Me.Label9.TabIndex = 327
        Me.Label9.Text = "Opzione per modelli personalizzati di stampa dei documenti per evidenziare le scri" & _
    "tte secodo le specifiche esigenze"
        '
        'Varie1Ddt
        '
        Me.Varie1Ddt.BackColor = System.Drawing.Color.Transparent
        Me.Varie1Ddt.Location = New System.Drawing.Point(9, 38)
        Me.Varie1Ddt.Name = "Varie1Ddt"
        Me.Varie1Ddt.Size = New System.Drawing.Size(421, 45)
        Me.Varie1Ddt.TabIndex = 319
        Me.Varie1Ddt.Value = ""
        Me.Varie1Ddt.zAllineaDx = False
        Me.Varie1Ddt.zCaption = "Varie1"
        Me.Varie1Ddt.zColoreBlu = False
        Me.Varie1Ddt.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie1Ddt.zLunLabel = 60
        Me.Varie1Ddt.zMaiuscolo = False
        Me.Varie1Ddt.zMaxDecimali = -1
        Me.Varie1Ddt.zMaxLength = 32767
        Me.Varie1Ddt.zMultiLine = True
        Me.Varie1Ddt.zNomeCampoField = Nothing
        Me.Varie1Ddt.zNumDecimali = 2
        Me.Varie1Ddt.zPriorita = 0
        Me.Varie1Ddt.zRsData = "TaInte"
        Me.Varie1Ddt.zTipo = GetType(String)
        Me.Varie1Ddt.zToolTipDescrizione = Nothing
        '
        'Varie2Ddt
        '
        Me.Varie2Ddt.BackColor = System.Drawing.Color.Transparent
        Me.Varie2Ddt.Location = New System.Drawing.Point(9, 89)
        Me.Varie2Ddt.Name = "Varie2Ddt"
        Me.Varie2Ddt.Size = New System.Drawing.Size(421, 45)
        Me.Varie2Ddt.TabIndex = 320
        Me.Varie2Ddt.Value = ""
        Me.Varie2Ddt.zAllineaDx = False
        Me.Varie2Ddt.zCaption = "Varie2"
        Me.Varie2Ddt.zColoreBlu = False
        Me.Varie2Ddt.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie2Ddt.zLunLabel = 60
        Me.Varie2Ddt.zMaiuscolo = False
        Me.Varie2Ddt.zMaxDecimali = -1
        Me.Varie2Ddt.zMaxLength = 32767
        Me.Varie2Ddt.zMultiLine = True
        Me.Varie2Ddt.zNomeCampoField = Nothing
        Me.Varie2Ddt.zNumDecimali = 2
        Me.Varie2Ddt.zPriorita = 0
        Me.Varie2Ddt.zRsData = "TaInte"
        Me.Varie2Ddt.zTipo = GetType(String)
        Me.Varie2Ddt.zToolTipDescrizione = Nothing
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.Label11.Location = New System.Drawing.Point(625, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(209, 19)
        Me.Label11.TabIndex = 722
        Me.Label11.Text = "(in alternativa alla scritte per altri tipi doc.)"
        Me.Label11.zDimensione = BrariZa.Varie.Dimensioni.medio
        '
        'AbilitoVarieDdt
        '
        Me.AbilitoVarieDdt.BackColor = System.Drawing.Color.Transparent
        Me.AbilitoVarieDdt.Location = New System.Drawing.Point(485, 100)
        Me.AbilitoVarieDdt.Name = "AbilitoVarieDdt"
        Me.AbilitoVarieDdt.Size = New System.Drawing.Size(149, 23)
        Me.AbilitoVarieDdt.TabIndex = 721
        Me.AbilitoVarieDdt.Value = ""
        Me.AbilitoVarieDdt.zAllineaDx = False
        Me.AbilitoVarieDdt.zCaption = "Abilito scritte per ddt"
        Me.AbilitoVarieDdt.zColoreBlu = False
        Me.AbilitoVarieDdt.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.AbilitoVarieDdt.zLunLabel = 100
        Me.AbilitoVarieDdt.zMaiuscolo = False
        Me.AbilitoVarieDdt.zMaxDecimali = -1
        Me.AbilitoVarieDdt.zMaxLength = 32767
        Me.AbilitoVarieDdt.zMultiLine = False
        Me.AbilitoVarieDdt.zNomeCampoField = Nothing
        Me.AbilitoVarieDdt.zNumDecimali = 2
        Me.AbilitoVarieDdt.zPriorita = 0
        Me.AbilitoVarieDdt.zRsData = "TaInte"
        Me.AbilitoVarieDdt.zTipo = GetType(Boolean)
        Me.AbilitoVarieDdt.zToolTipDescrizione = Nothing
        '
        'Frame10
        '
        Me.Frame10.Controls.Add(Me.Label4)
        Me.Frame10.Controls.Add(Me.Porto)
        Me.Frame10.Controls.Add(Me.CauTrasp)
        Me.Frame10.Controls.Add(Me.Aspetto)
        Me.Frame10.Controls.Add(Me.Vettore)
        Me.Frame10.Controls.Add(Me.Trasporto)
        Me.Frame10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.Location = New System.Drawing.Point(476, 287)
        Me.Frame10.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(442, 135)
        Me.Frame10.TabIndex = 325
        Me.Frame10.zCaption = ""
        Me.Frame10.zColore = System.Drawing.Color.Transparent
        Me.Frame10.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Frame10.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame10.zSpessoreBordo = 1
        Me.Frame10.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame10.zTred = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(6, -4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(428, 19)
        Me.Label4.TabIndex = 326
        Me.Label4.Text = "Dati che vengono proposti in fase di emissione documenti di tipo DDT ed FA"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.medioGrande
        '
        'Porto
        '
        Me.Porto.BackColor = System.Drawing.Color.Transparent
        Me.Porto.Location = New System.Drawing.Point(9, 60)
        Me.Porto.Name = "Porto"
        Me.Porto.Size = New System.Drawing.Size(440, 20)
        Me.Porto.TabIndex = 101
        Me.Porto.Value = ""
        Me.Porto.zAllineaDx = False
        Me.Porto.zCaption = "Porto"
        Me.Porto.zColoreBlu = False
        Me.Porto.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Porto.zEsceAncheSeNonEsiste = False
        Me.Porto.zEventoBinocolo = False
        Me.Porto.zINIfile = ""
        Me.Porto.zLunCod = 50
        Me.Porto.zLunLabel = 90
        Me.Porto.zMaiuscolo = True
        Me.Porto.zMaxLength = 32767
        Me.Porto.zNomeCampoDescr = "Descrizione"
        Me.Porto.zNomeCampoDescr1 = ""
        Me.Porto.zNomeCampoField = ""
        Me.Porto.zNomeCampoIngresso = "Cod"
        Me.Porto.zObbligatorio = False
        Me.Porto.zOrderBy = "cod"
        Me.Porto.zOrdineDescrescente = False
        Me.Porto.zPriorita = 0
        Me.Porto.zRecordSource = "Select * from zwporto"
        Me.Porto.zRsData = "TaInte"
        Me.Porto.zSt = Nothing
        Me.Porto.zTipo = GetType(String)
        Me.Porto.zTitolo = "rrogazione porto franco/assegnato"
        Me.Porto.zToolTipDescrizione = Nothing
        Me.Porto.zTrePt = False
        '
        'CauTrasp
        '
        Me.CauTrasp.BackColor = System.Drawing.Color.Transparent
        Me.CauTrasp.Location = New System.Drawing.Point(9, 18)
        Me.CauTrasp.Name = "CauTrasp"
        Me.CauTrasp.Size = New System.Drawing.Size(425, 20)
        Me.CauTrasp.TabIndex = 99
        Me.CauTrasp.Value = ""
        Me.CauTrasp.zAllineaDx = False
        Me.CauTrasp.zCaption = "Causale trasporto"
        Me.CauTrasp.zColoreBlu = False
        Me.CauTrasp.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.CauTrasp.zEsceAncheSeNonEsiste = False
        Me.CauTrasp.zEventoBinocolo = False
        Me.CauTrasp.zINIfile = ""
        Me.CauTrasp.zLunCod = 50
        Me.CauTrasp.zLunLabel = 90
        Me.CauTrasp.zMaiuscolo = True
        Me.CauTrasp.zMaxLength = 32767
        Me.CauTrasp.zNomeCampoDescr = "Descrizione"
        Me.CauTrasp.zNomeCampoDescr1 = ""
        Me.CauTrasp.zNomeCampoField = ""
        Me.CauTrasp.zNomeCampoIngresso = "Cod"
        Me.CauTrasp.zObbligatorio = False
        Me.CauTrasp.zOrderBy = "cod"
        Me.CauTrasp.zOrdineDescrescente = False
        Me.CauTrasp.zPriorita = 0
        Me.CauTrasp.zRecordSource = "Select * from zwcautrasp"
        Me.CauTrasp.zRsData = "TaInte"
        Me.CauTrasp.zSt = Nothing
        Me.CauTrasp.zTipo = GetType(String)
        Me.CauTrasp.zTitolo = "rrogazione causali trasporto"
        Me.CauTrasp.zToolTipDescrizione = Nothing
        Me.CauTrasp.zTrePt = True
        '
        'Aspetto
        '
        Me.Aspetto.BackColor = System.Drawing.Color.Transparent
        Me.Aspetto.Location = New System.Drawing.Point(9, 103)
        Me.Aspetto.Name = "Aspetto"
        Me.Aspetto.Size = New System.Drawing.Size(440, 23)
        Me.Aspetto.TabIndex = 103
        Me.Aspetto.Value = ""
        Me.Aspetto.zAllineaDx = False
        Me.Aspetto.zCaption = "Aspetto beni"
        Me.Aspetto.zColoreBlu = False
        Me.Aspetto.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Aspetto.zEsceAncheSeNonEsiste = False
        Me.Aspetto.zEventoBinocolo = False
        Me.Aspetto.zINIfile = ""
        Me.Aspetto.zLunCod = 50
        Me.Aspetto.zLunLabel = 90
        Me.Aspetto.zMaiuscolo = True
        Me.Aspetto.zMaxLength = 32767
        Me.Aspetto.zNomeCampoDescr = "Descrizione"
        Me.Aspetto.zNomeCampoDescr1 = ""
        Me.Aspetto.zNomeCampoField = ""
        Me.Aspetto.zNomeCampoIngresso = "Cod"
        Me.Aspetto.zObbligatorio = False
        Me.Aspetto.zOrderBy = "cod"
        Me.Aspetto.zOrdineDescrescente = False
        Me.Aspetto.zPriorita = 0
        Me.Aspetto.zRecordSource = "Select * from zwaspetto"
        Me.Aspetto.zRsData = "TaInte"
        Me.Aspetto.zSt = Nothing
        Me.Aspetto.zTipo = GetType(String)
        Me.Aspetto.zTitolo = "rrogazione  aspetto esteriore dei beni"
        Me.Aspetto.zToolTipDescrizione = Nothing
        Me.Aspetto.zTrePt = True
        '
        'Vettore
        '
        Me.Vettore.BackColor = System.Drawing.Color.Transparent
        Me.Vettore.Location = New System.Drawing.Point(9, 82)
        Me.Vettore.Name = "Vettore"
        Me.Vettore.Size = New System.Drawing.Size(440, 20)
        Me.Vettore.TabIndex = 102
        Me.Vettore.Value = ""
        Me.Vettore.zAllineaDx = False
        Me.Vettore.zCaption = "Vettore"
        Me.Vettore.zColoreBlu = False
        Me.Vettore.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Vettore.zEsceAncheSeNonEsiste = False
        Me.Vettore.zEventoBinocolo = False
        Me.Vettore.zINIfile = ""
        Me.Vettore.zLunCod = 50
        Me.Vettore.zLunLabel = 90
        Me.Vettore.zMaiuscolo = True
        Me.Vettore.zMaxLength = 32767
        Me.Vettore.zNomeCampoDescr = "Descrizione"
        Me.Vettore.zNomeCampoDescr1 = ""
        Me.Vettore.zNomeCampoField = ""
        Me.Vettore.zNomeCampoIngresso = "Cod"
        Me.Vettore.zObbligatorio = False
        Me.Vettore.zOrderBy = "cod"
        Me.Vettore.zOrdineDescrescente = False
        Me.Vettore.zPriorita = 0
        Me.Vettore.zRecordSource = "Select * from zwvettori"
        Me.Vettore.zRsData = "TaInte"
        Me.Vettore.zSt = Nothing
        Me.Vettore.zTipo = GetType(String)
        Me.Vettore.zTitolo = "rrogazione vettori"
        Me.Vettore.zToolTipDescrizione = Nothing
        Me.Vettore.zTrePt = True
        '
        'Trasporto
        '
        Me.Trasporto.BackColor = System.Drawing.Color.Transparent
        Me.Trasporto.Location = New System.Drawing.Point(9, 39)
        Me.Trasporto.Name = "Trasporto"
        Me.Trasporto.Size = New System.Drawing.Size(433, 20)
        Me.Trasporto.TabIndex = 100
        Me.Trasporto.Value = ""
        Me.Trasporto.zAllineaDx = False
        Me.Trasporto.zCaption = "Trasp. a mezzo"
        Me.Trasporto.zColoreBlu = False
        Me.Trasporto.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Trasporto.zEsceAncheSeNonEsiste = False
        Me.Trasporto.zEventoBinocolo = False
        Me.Trasporto.zINIfile = ""
        Me.Trasporto.zLunCod = 50
        Me.Trasporto.zLunLabel = 90
        Me.Trasporto.zMaiuscolo = True
        Me.Trasporto.zMaxLength = 32767
        Me.Trasporto.zNomeCampoDescr = "Descrizione"
        Me.Trasporto.zNomeCampoDescr1 = ""
        Me.Trasporto.zNomeCampoField = ""
        Me.Trasporto.zNomeCampoIngresso = "Cod"
        Me.Trasporto.zObbligatorio = False
        Me.Trasporto.zOrderBy = "cod"
        Me.Trasporto.zOrdineDescrescente = False
        Me.Trasporto.zPriorita = 0
        Me.Trasporto.zRecordSource = "Select * from zwtrasporto"
        Me.Trasporto.zRsData = "TaInte"
        Me.Trasporto.zSt = Nothing
        Me.Trasporto.zTipo = GetType(String)
        Me.Trasporto.zTitolo = "rrogazione trasporto a mezzo mtt/dest/vett"
        Me.Trasporto.zToolTipDescrizione = Nothing
        Me.Trasporto.zTrePt = False
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.Varie1)
        Me.Frame6.Controls.Add(Me.RifCli)
        Me.Frame6.Controls.Add(Me.Varie2)
        Me.Frame6.Controls.Add(Me.Attenz)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(14, 270)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(439, 163)
        Me.Frame6.TabIndex = 323
        Me.Frame6.zCaption = "Scritte per altri tipi documento"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.Black
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'Varie1
        '
        Me.Varie1.BackColor = System.Drawing.Color.Transparent
        Me.Varie1.Location = New System.Drawing.Point(9, 16)
        Me.Varie1.Name = "Varie1"
        Me.Varie1.Size = New System.Drawing.Size(421, 45)
        Me.Varie1.TabIndex = 319
        Me.Varie1.Value = ""
        Me.Varie1.zAllineaDx = False
        Me.Varie1.zCaption = "Varie1"
        Me.Varie1.zColoreBlu = False
        Me.Varie1.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie1.zLunLabel = 60
        Me.Varie1.zMaiuscolo = False
        Me.Varie1.zMaxDecimali = -1
        Me.Varie1.zMaxLength = 32767
        Me.Varie1.zMultiLine = True
        Me.Varie1.zNomeCampoField = Nothing
        Me.Varie1.zNumDecimali = 2
        Me.Varie1.zPriorita = 0
        Me.Varie1.zRsData = "TaInte"
        Me.Varie1.zTipo = GetType(String)
        Me.Varie1.zToolTipDescrizione = Nothing
        '
        'RifCli
        '
        Me.RifCli.BackColor = System.Drawing.Color.Transparent
        Me.RifCli.Location = New System.Drawing.Point(9, 136)
        Me.RifCli.Name = "RifCli"
        Me.RifCli.Size = New System.Drawing.Size(400, 18)
        Me.RifCli.TabIndex = 322
        Me.RifCli.Value = ""
        Me.RifCli.zAllineaDx = False
        Me.RifCli.zCaption = "Riferimenti cliente"
        Me.RifCli.zColoreBlu = False
        Me.RifCli.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.RifCli.zLunLabel = 90
        Me.RifCli.zMaiuscolo = False
        Me.RifCli.zMaxDecimali = -1
        Me.RifCli.zMaxLength = 32767
        Me.RifCli.zMultiLine = False
        Me.RifCli.zNomeCampoField = ""
        Me.RifCli.zNumDecimali = 0
        Me.RifCli.zPriorita = 0
        Me.RifCli.zRsData = "TaInte"
        Me.RifCli.zTipo = GetType(String)
        Me.RifCli.zToolTipDescrizione = Nothing
        '
        'Varie2
        '
        Me.Varie2.BackColor = System.Drawing.Color.Transparent
        Me.Varie2.Location = New System.Drawing.Point(9, 65)
        Me.Varie2.Name = "Varie2"
        Me.Varie2.Size = New System.Drawing.Size(421, 45)
        Me.Varie2.TabIndex = 320
        Me.Varie2.Value = ""
        Me.Varie2.zAllineaDx = False
        Me.Varie2.zCaption = "Varie2"
        Me.Varie2.zColoreBlu = False
        Me.Varie2.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie2.zLunLabel = 60
        Me.Varie2.zMaiuscolo = False
        Me.Varie2.zMaxDecimali = -1
        Me.Varie2.zMaxLength = 32767
        Me.Varie2.zMultiLine = True
        Me.Varie2.zNomeCampoField = Nothing
        Me.Varie2.zNumDecimali = 2
        Me.Varie2.zPriorita = 0
        Me.Varie2.zRsData = "TaInte"
        Me.Varie2.zTipo = GetType(String)
        Me.Varie2.zToolTipDescrizione = Nothing
        '
        'Attenz
        '
        Me.Attenz.BackColor = System.Drawing.Color.Transparent
        Me.Attenz.Location = New System.Drawing.Point(9, 117)
        Me.Attenz.Name = "Attenz"
        Me.Attenz.Size = New System.Drawing.Size(400, 18)
        Me.Attenz.TabIndex = 321
        Me.Attenz.Value = ""
        Me.Attenz.zAllineaDx = False
        Me.Attenz.zCaption = "Alla c.a. sig. "
        Me.Attenz.zColoreBlu = False
        Me.Attenz.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.Attenz.zLunLabel = 90
        Me.Attenz.zMaiuscolo = False
        Me.Attenz.zMaxDecimali = -1
        Me.Attenz.zMaxLength = 32767
        Me.Attenz.zMultiLine = False
        Me.Attenz.zNomeCampoField = ""
        Me.Attenz.zNumDecimali = 0
        Me.Attenz.zPriorita = 0
        Me.Attenz.zRsData = "TaInte"
        Me.Attenz.zTipo = GetType(String)
        Me.Attenz.zToolTipDescrizione = Nothing
        '
        'Frame7
        '
        Me.Frame7.Controls.Add(Me.Varie1Ord)
        Me.Frame7.Controls.Add(Me.RifCliOrd)
        Me.Frame7.Controls.Add(Me.Varie2Ord)
        Me.Frame7.Controls.Add(Me.AttenzOrd)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.Location = New System.Drawing.Point(14, 98)
        Me.Frame7.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(439, 164)
        Me.Frame7.TabIndex = 324
        Me.Frame7.zCaption = "Scritte per ordini"
        Me.Frame7.zColore = System.Drawing.Color.Transparent
        Me.Frame7.zColoreLabel = System.Drawing.Color.Black
        Me.Frame7.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame7.zSpessoreBordo = 1
        Me.Frame7.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame7.zTred = False
        '
        'Varie1Ord
        '
        Me.Varie1Ord.BackColor = System.Drawing.Color.Transparent
        Me.Varie1Ord.Location = New System.Drawing.Point(9, 16)
        Me.Varie1Ord.Name = "Varie1Ord"
        Me.Varie1Ord.Size = New System.Drawing.Size(421, 45)
        Me.Varie1Ord.TabIndex = 319
        Me.Varie1Ord.Value = ""
        Me.Varie1Ord.zAllineaDx = False
        Me.Varie1Ord.zCaption = "Varie1"
        Me.Varie1Ord.zColoreBlu = False
        Me.Varie1Ord.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie1Ord.zLunLabel = 60
        Me.Varie1Ord.zMaiuscolo = False
        Me.Varie1Ord.zMaxDecimali = -1
        Me.Varie1Ord.zMaxLength = 32767
        Me.Varie1Ord.zMultiLine = True
        Me.Varie1Ord.zNomeCampoField = Nothing
        Me.Varie1Ord.zNumDecimali = 2
        Me.Varie1Ord.zPriorita = 0
        Me.Varie1Ord.zRsData = "TaInte"
        Me.Varie1Ord.zTipo = GetType(String)
        Me.Varie1Ord.zToolTipDescrizione = Nothing
        '
        'RifCliOrd
        '
        Me.RifCliOrd.BackColor = System.Drawing.Color.Transparent
        Me.RifCliOrd.Location = New System.Drawing.Point(9, 137)
        Me.RifCliOrd.Name = "RifCliOrd"
        Me.RifCliOrd.Size = New System.Drawing.Size(400, 24)
        Me.RifCliOrd.TabIndex = 322
        Me.RifCliOrd.Value = ""
        Me.RifCliOrd.zAllineaDx = False
        Me.RifCliOrd.zCaption = "Riferimenti cliente"
        Me.RifCliOrd.zColoreBlu = False
        Me.RifCliOrd.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.RifCliOrd.zLunLabel = 90
        Me.RifCliOrd.zMaiuscolo = False
        Me.RifCliOrd.zMaxDecimali = -1
        Me.RifCliOrd.zMaxLength = 32767
        Me.RifCliOrd.zMultiLine = False
        Me.RifCliOrd.zNomeCampoField = ""
        Me.RifCliOrd.zNumDecimali = 0
        Me.RifCliOrd.zPriorita = 0
        Me.RifCliOrd.zRsData = "TaInte"
        Me.RifCliOrd.zTipo = GetType(String)
        Me.RifCliOrd.zToolTipDescrizione = Nothing
        '
        'Varie2Ord
        '
        Me.Varie2Ord.BackColor = System.Drawing.Color.Transparent
        Me.Varie2Ord.Location = New System.Drawing.Point(9, 67)
        Me.Varie2Ord.Name = "Varie2Ord"
        Me.Varie2Ord.Size = New System.Drawing.Size(421, 45)
        Me.Varie2Ord.TabIndex = 320
        Me.Varie2Ord.Value = ""
        Me.Varie2Ord.zAllineaDx = False
        Me.Varie2Ord.zCaption = "Varie2"
        Me.Varie2Ord.zColoreBlu = False
        Me.Varie2Ord.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Varie2Ord.zLunLabel = 60
        Me.Varie2Ord.zMaiuscolo = False
        Me.Varie2Ord.zMaxDecimali = -1
        Me.Varie2Ord.zMaxLength = 32767
        Me.Varie2Ord.zMultiLine = True
        Me.Varie2Ord.zNomeCampoField = Nothing
        Me.Varie2Ord.zNumDecimali = 2
        Me.Varie2Ord.zPriorita = 0
        Me.Varie2Ord.zRsData = "TaInte"
        Me.Varie2Ord.zTipo = GetType(String)
        Me.Varie2Ord.zToolTipDescrizione = Nothing
        '
        'AttenzOrd
        '
        Me.AttenzOrd.BackColor = System.Drawing.Color.Transparent
        Me.AttenzOrd.Location = New System.Drawing.Point(9, 116)
        Me.AttenzOrd.Name = "AttenzOrd"
        Me.AttenzOrd.Size = New System.Drawing.Size(400, 20)
        Me.AttenzOrd.TabIndex = 321
        Me.AttenzOrd.Value = ""
        Me.AttenzOrd.zAllineaDx = False
        Me.AttenzOrd.zCaption = "Alla c.a. sig. "
        Me.AttenzOrd.zColoreBlu = False
        Me.AttenzOrd.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.AttenzOrd.zLunLabel = 90
        Me.AttenzOrd.zMaiuscolo = False
        Me.AttenzOrd.zMaxDecimali = -1
        Me.AttenzOrd.zMaxLength = 32767
        Me.AttenzOrd.zMultiLine = False
        Me.AttenzOrd.zNomeCampoField = ""
        Me.AttenzOrd.zNumDecimali = 0
        Me.AttenzOrd.zPriorita = 0
        Me.AttenzOrd.zRsData = "TaInte"
        Me.AttenzOrd.zTipo = GetType(String)
        Me.AttenzOrd.zToolTipDescrizione = Nothing
        '
        'TabDati4
        '
        Me.TabDati4.Controls.Add(Me.Frame8)
        Me.TabDati4.Location = New System.Drawing.Point(2, 2)
        Me.TabDati4.Name = "TabDati4"
        Me.TabDati4.Size = New System.Drawing.Size(928, 519)
        Me.TabDati4.TabIndex = 3
        Me.TabDati4.zEnabled = True
        Me.TabDati4.zText = "dati contabilizzazione fatture"
        Me.TabDati4.zVisible = True
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.CodRipAcq)
        Me.Frame8.Controls.Add(Me.ContropFatture)
        Me.Frame8.Controls.Add(Me.CfpFatture)
        Me.Frame8.Controls.Add(Me.Label7)
        Me.Frame8.Controls.Add(Me.McHelp6)
        Me.Frame8.Controls.Add(Me.FrameAutoAppr)
        Me.Frame8.Controls.Add(Me.CodIvaFatture)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.Location = New System.Drawing.Point(4, 7)
        Me.Frame8.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(924, 511)
        Me.Frame8.TabIndex = 716
        Me.Frame8.zCaption = "Dati per contabilizzazione fatture ed automatismi per importazione fatture elettr" & _
    "oniche"
        Me.Frame8.zColore = System.Drawing.Color.Transparent
        Me.Frame8.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame8.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame8.zSpessoreBordo = 0
        Me.Frame8.zStileBordo = System.Drawing.Drawing2D.DashStyle.DashDotDot
        Me.Frame8.zTred = False
        '
        'CodRipAcq
        '
        Me.CodRipAcq.BackColor = System.Drawing.Color.Transparent
        Me.CodRipAcq.Location = New System.Drawing.Point(69, 129)
        Me.CodRipAcq.Name = "CodRipAcq"
        Me.CodRipAcq.Size = New System.Drawing.Size(543, 29)
        Me.CodRipAcq.TabIndex = 717
        Me.CodRipAcq.Value = ""
        Me.CodRipAcq.zAllineaDx = False
        Me.CodRipAcq.zCaption = "Cod. ripartiz. acquisti (solo per fatture passive)"
        Me.CodRipAcq.zColoreBlu = False
        Me.CodRipAcq.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.CodRipAcq.zEsceAncheSeNonEsiste = False
        Me.CodRipAcq.zEventoBinocolo = False
        Me.CodRipAcq.zINIfile = ""
        Me.CodRipAcq.zLunCod = 35
        Me.CodRipAcq.zLunLabel = 220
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
        Me.CodRipAcq.zRsData = "TaInte"
        Me.CodRipAcq.zSt = Nothing
        Me.CodRipAcq.zTipo = GetType(String)
        Me.CodRipAcq.zTitolo = "Ricerca codici ripartizione acquisti"
        Me.CodRipAcq.zToolTipDescrizione = Nothing
        Me.CodRipAcq.zTrePt = False
        '
        'ContropFatture
        '
        Me.ContropFatture.BackColor = System.Drawing.Color.Transparent
        Me.ContropFatture.Location = New System.Drawing.Point(248, 71)
        Me.ContropFatture.Name = "ContropFatture"
        Me.ContropFatture.Size = New System.Drawing.Size(481, 23)
        Me.ContropFatture.TabIndex = 204
        Me.ContropFatture.Value = ""
        Me.ContropFatture.zAllineaDx = False
        Me.ContropFatture.zCaption = "Contropartita Fatture"
        Me.ContropFatture.zColoreBlu = False
        Me.ContropFatture.zDimensione = BrariZa.Varie.Dimensioni.grande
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
        Me.ContropFatture.zTrePt = True
        '
        'CfpFatture
        '
        Me.CfpFatture.BackColor = System.Drawing.Color.Transparent
        Me.CfpFatture.Location = New System.Drawing.Point(158, 71)
        Me.CfpFatture.Name = "CfpFatture"
        Me.CfpFatture.Size = New System.Drawing.Size(84, 21)
        Me.CfpFatture.TabIndex = 203
        Me.CfpFatture.Value = ""
        Me.CfpFatture.zAllineaDx = False
        Me.CfpFatture.zCaption = "Conto"
        Me.CfpFatture.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.CfpFatture.zLunLabel = 60
        Me.CfpFatture.zNomeCampoField = ""
        Me.CfpFatture.zPriorita = 1
        Me.CfpFatture.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CfpFatture.zRsData = "TaInte"
        Me.CfpFatture.zT1Invisible = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(65, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 37)
        Me.Label7.TabIndex = 716
        Me.Label7.Text = "Contropartita per fatture"
        Me.Label7.zDimensione = BrariZa.Varie.Dimensioni.grande
        '
        'McHelp6
        '
        Me.McHelp6.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp6.Location = New System.Drawing.Point(15, 24)
        Me.McHelp6.Name = "McHelp6"
        Me.McHelp6.Size = New System.Drawing.Size(245, 40)
        Me.McHelp6.TabIndex = 123
        Me.McHelp6.TabStop = False
        Me.McHelp6.zCaption = "Clicca quì per istruzioni"
        Me.McHelp6.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.McHelp6.zFileDaAprire = "zzAnagrafiche-McHelp.html"
        '
        'FrameAutoAppr
        '
        Me.FrameAutoAppr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameAutoAppr.Controls.Add(Me.Label6)
        Me.FrameAutoAppr.Controls.Add(Me.FrameRigaAutoAppr)
        Me.FrameAutoAppr.Controls.Add(Me.GrigliaRigheAutoAppr)
        Me.FrameAutoAppr.Controls.Add(Me.PNuovaRigaAutoAppr)
        Me.FrameAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAutoAppr.Location = New System.Drawing.Point(15, 175)
        Me.FrameAutoAppr.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAutoAppr.Name = "FrameAutoAppr"
        Me.FrameAutoAppr.Size = New System.Drawing.Size(634, 306)
        Me.FrameAutoAppr.TabIndex = 715
        Me.FrameAutoAppr.zCaption = "Automatismi per importazione fatture elettroniche"
        Me.FrameAutoAppr.zColore = System.Drawing.Color.Transparent
        Me.FrameAutoAppr.zColoreLabel = System.Drawing.Color.Black
        Me.FrameAutoAppr.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAutoAppr.zSpessoreBordo = 1
        Me.FrameAutoAppr.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameAutoAppr.zTred = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(625, 21)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "(Nota: vengono automaticamente aggiornati quando si importano le fatture elettron" & _
    "iche, in questa schermata si possono modificare)"
        '
        'FrameRigaAutoAppr
        '
        Me.FrameRigaAutoAppr.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRigaAutoAppr.Controls.Add(Me.RiferimentoNormativo)
        Me.FrameRigaAutoAppr.Controls.Add(Me.NoteAutoAppr)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Aliquota)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Rit2)
        Me.FrameRigaAutoAppr.Controls.Add(Me.LabelIstruzRiga)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Cfp3)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Conto3)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Cfp2)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Conto2)
        Me.FrameRigaAutoAppr.Controls.Add(Me.RevCh)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Articolo)
        Me.FrameRigaAutoAppr.Controls.Add(Me.PosiAutoAppr)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Natura)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Rit1)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Cfp1)
        Me.FrameRigaAutoAppr.Controls.Add(Me.Conto1)
        Me.FrameRigaAutoAppr.Controls.Add(Me.CodIva)
        Me.FrameRigaAutoAppr.Controls.Add(Me.pEliminaRigaAutoAppr)
        Me.FrameRigaAutoAppr.Controls.Add(Me.pConfermaRigaAutoAppr)
        Me.FrameRigaAutoAppr.Controls.Add(Me.LabelMultiLine1)
        Me.FrameRigaAutoAppr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaAutoAppr.Location = New System.Drawing.Point(53, 57)
        Me.FrameRigaAutoAppr.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaAutoAppr.Name = "FrameRigaAutoAppr"
        Me.FrameRigaAutoAppr.Size = New System.Drawing.Size(543, 245)
        Me.FrameRigaAutoAppr.TabIndex = 60
        Me.FrameRigaAutoAppr.zCaption = "Automatismo per importazione fatture"
        Me.FrameRigaAutoAppr.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaAutoAppr.zColoreLabel = System.Drawing.Color.Black
        Me.FrameRigaAutoAppr.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaAutoAppr.zSpessoreBordo = 1
        Me.FrameRigaAutoAppr.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaAutoAppr.zTred = False
        '
        'RiferimentoNormativo
        '
        Me.RiferimentoNormativo.BackColor = System.Drawing.Color.Transparent
        Me.RiferimentoNormativo.Location = New System.Drawing.Point(416, 104)
        Me.RiferimentoNormativo.Name = "RiferimentoNormativo"
        Me.RiferimentoNormativo.Size = New System.Drawing.Size(183, 23)
        Me.RiferimentoNormativo.TabIndex = 332
        Me.RiferimentoNormativo.Value = ""
        Me.RiferimentoNormativo.Visible = False
        Me.RiferimentoNormativo.zAllineaDx = False
        Me.RiferimentoNormativo.zCaption = "RifNorma"
        Me.RiferimentoNormativo.zColoreBlu = False
        Me.RiferimentoNormativo.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.RiferimentoNormativo.zLunLabel = 35
        Me.RiferimentoNormativo.zMaiuscolo = False
        Me.RiferimentoNormativo.zMaxDecimali = -1
        Me.RiferimentoNormativo.zMaxLength = 32767
        Me.RiferimentoNormativo.zMultiLine = False
        Me.RiferimentoNormativo.zNomeCampoField = ""
        Me.RiferimentoNormativo.zNumDecimali = 2
        Me.RiferimentoNormativo.zPriorita = 0
        Me.RiferimentoNormativo.zRsData = "TaRigheAutoAppr"
        Me.RiferimentoNormativo.zTipo = GetType(String)
        Me.RiferimentoNormativo.zToolTipDescrizione = Nothing
        '
        'NoteAutoAppr
        '
        Me.NoteAutoAppr.BackColor = System.Drawing.Color.Transparent
        Me.NoteAutoAppr.Location = New System.Drawing.Point(416, 90)
        Me.NoteAutoAppr.Name = "NoteAutoAppr"
        Me.NoteAutoAppr.Size = New System.Drawing.Size(183, 23)
        Me.NoteAutoAppr.TabIndex = 321
        Me.NoteAutoAppr.Value = ""
        Me.NoteAutoAppr.Visible = False
        Me.NoteAutoAppr.zAllineaDx = False
        Me.NoteAutoAppr.zCaption = "Note"
        Me.NoteAutoAppr.zColoreBlu = False
        Me.NoteAutoAppr.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.NoteAutoAppr.zLunLabel = 35
        Me.NoteAutoAppr.zMaiuscolo = False
        Me.NoteAutoAppr.zMaxDecimali = -1
        Me.NoteAutoAppr.zMaxLength = 32767
        Me.NoteAutoAppr.zMultiLine = True
        Me.NoteAutoAppr.zNomeCampoField = "Note"
        Me.NoteAutoAppr.zNumDecimali = 2
        Me.NoteAutoAppr.zPriorita = 0
        Me.NoteAutoAppr.zRsData = "TaRigheAutoAppr"
        Me.NoteAutoAppr.zTipo = GetType(String)
        Me.NoteAutoAppr.zToolTipDescrizione = Nothing
        '
        'Aliquota
        '
        Me.Aliquota.BackColor = System.Drawing.Color.Transparent
        Me.Aliquota.Location = New System.Drawing.Point(190, 19)
        Me.Aliquota.Name = "Aliquota"
        Me.Aliquota.Size = New System.Drawing.Size(60, 23)
        Me.Aliquota.TabIndex = 322
        Me.Aliquota.Value = ""
        Me.Aliquota.zAllineaDx = False
        Me.Aliquota.zCaption = "Aliquota/Natura"
        Me.Aliquota.zColoreBlu = False
        Me.Aliquota.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Aliquota.zLunLabel = 1
        Me.Aliquota.zMaiuscolo = False
        Me.Aliquota.zMaxDecimali = -1
        Me.Aliquota.zMaxLength = 32767
        Me.Aliquota.zMultiLine = False
        Me.Aliquota.zNomeCampoField = ""
        Me.Aliquota.zNumDecimali = 2
        Me.Aliquota.zPriorita = 0
        Me.Aliquota.zRsData = "TaRigheAutoAppr"
        Me.Aliquota.zTipo = GetType(String)
        Me.Aliquota.zToolTipDescrizione = Nothing
        '
        'Rit2
        '
        Me.Rit2.BackColor = System.Drawing.Color.Transparent
        Me.Rit2.Location = New System.Drawing.Point(9, 175)
        Me.Rit2.Name = "Rit2"
        Me.Rit2.Size = New System.Drawing.Size(471, 23)
        Me.Rit2.TabIndex = 331
        Me.Rit2.Value = ""
        Me.Rit2.zAllineaDx = False
        Me.Rit2.zCaption = "Cod.ritenuta 2"
        Me.Rit2.zColoreBlu = False
        Me.Rit2.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Rit2.zEsceAncheSeNonEsiste = False
        Me.Rit2.zEventoBinocolo = False
        Me.Rit2.zINIfile = ""
        Me.Rit2.zLunCod = 30
        Me.Rit2.zLunLabel = 100
        Me.Rit2.zMaiuscolo = True
        Me.Rit2.zMaxLength = 32767
        Me.Rit2.zNomeCampoDescr = "descrizione"
        Me.Rit2.zNomeCampoDescr1 = ""
        Me.Rit2.zNomeCampoField = ""
        Me.Rit2.zNomeCampoIngresso = "cod"
        Me.Rit2.zObbligatorio = False
        Me.Rit2.zOrderBy = "cod"
        Me.Rit2.zOrdineDescrescente = False
        Me.Rit2.zPriorita = 0
        Me.Rit2.zRecordSource = "Select * from zRitenute"
        Me.Rit2.zRsData = "TaRigheAutoAppr"
        Me.Rit2.zSt = Nothing
        Me.Rit2.zTipo = GetType(String)
        Me.Rit2.zTitolo = "Inrerrogazione tipi ritenute"
        Me.Rit2.zToolTipDescrizione = Nothing
        Me.Rit2.zTrePt = False
        '
        'LabelIstruzRiga
        '
        Me.LabelIstruzRiga.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelIstruzRiga.Location = New System.Drawing.Point(3, 17)
        Me.LabelIstruzRiga.Name = "LabelIstruzRiga"
        Me.LabelIstruzRiga.Size = New System.Drawing.Size(233, 21)
        Me.LabelIstruzRiga.TabIndex = 333
        Me.LabelIstruzRiga.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelIstruzRiga.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.LabelIstruzRiga.zText = "in base ad aliquota o natura:   "
        Me.LabelIstruzRiga.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Cfp3
        '
        Me.Cfp3.BackColor = System.Drawing.Color.Transparent
        Me.Cfp3.Location = New System.Drawing.Point(9, 123)
        Me.Cfp3.Name = "Cfp3"
        Me.Cfp3.Size = New System.Drawing.Size(74, 23)
        Me.Cfp3.TabIndex = 329
        Me.Cfp3.Value = ""
        Me.Cfp3.zAllineaDx = False
        Me.Cfp3.zCaption = "Conto"
        Me.Cfp3.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Cfp3.zLunLabel = 50
        Me.Cfp3.zNomeCampoField = ""
        Me.Cfp3.zPriorita = 1
        Me.Cfp3.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp3.zRsData = "TaRigheAutoAppr"
        Me.Cfp3.zT1Invisible = True
        '
        'Conto3
        '
        Me.Conto3.BackColor = System.Drawing.Color.Transparent
        Me.Conto3.Location = New System.Drawing.Point(89, 121)
        Me.Conto3.Name = "Conto3"
        Me.Conto3.Size = New System.Drawing.Size(391, 23)
        Me.Conto3.TabIndex = 330
        Me.Conto3.Value = ""
        Me.Conto3.zAllineaDx = False
        Me.Conto3.zCaption = "Conto3"
        Me.Conto3.zColoreBlu = False
        Me.Conto3.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Conto3.zEsceAncheSeNonEsiste = False
        Me.Conto3.zEventoBinocolo = False
        Me.Conto3.zINIfile = ""
        Me.Conto3.zLunCod = 80
        Me.Conto3.zLunLabel = 0
        Me.Conto3.zMaiuscolo = True
        Me.Conto3.zMaxLength = 32767
        Me.Conto3.zNomeCampoDescr = "Descrizione1"
        Me.Conto3.zNomeCampoDescr1 = ""
        Me.Conto3.zNomeCampoField = ""
        Me.Conto3.zNomeCampoIngresso = "cod"
        Me.Conto3.zObbligatorio = False
        Me.Conto3.zOrderBy = "cod"
        Me.Conto3.zOrdineDescrescente = False
        Me.Conto3.zPriorita = 0
        Me.Conto3.zRecordSource = ""
        Me.Conto3.zRsData = "TaRigheAutoAppr"
        Me.Conto3.zSt = Nothing
        Me.Conto3.zTipo = GetType(String)
        Me.Conto3.zTitolo = "Inrerrogazione conti"
        Me.Conto3.zToolTipDescrizione = Nothing
        Me.Conto3.zTrePt = True
        '
        'Cfp2
        '
        Me.Cfp2.BackColor = System.Drawing.Color.Transparent
        Me.Cfp2.Location = New System.Drawing.Point(9, 102)
        Me.Cfp2.Name = "Cfp2"
        Me.Cfp2.Size = New System.Drawing.Size(74, 23)
        Me.Cfp2.TabIndex = 327
        Me.Cfp2.Value = ""
        Me.Cfp2.zAllineaDx = False
        Me.Cfp2.zCaption = "Conto"
        Me.Cfp2.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Cfp2.zLunLabel = 50
        Me.Cfp2.zNomeCampoField = ""
        Me.Cfp2.zPriorita = 1
        Me.Cfp2.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp2.zRsData = "TaRigheAutoAppr"
        Me.Cfp2.zT1Invisible = True
        '
        'Conto2
        '
        Me.Conto2.BackColor = System.Drawing.Color.Transparent
        Me.Conto2.Location = New System.Drawing.Point(89, 104)
        Me.Conto2.Name = "Conto2"
        Me.Conto2.Size = New System.Drawing.Size(391, 23)
        Me.Conto2.TabIndex = 328
        Me.Conto2.Value = ""
        Me.Conto2.zAllineaDx = False
        Me.Conto2.zCaption = "Conto2"
        Me.Conto2.zColoreBlu = False
        Me.Conto2.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.Conto2.zEsceAncheSeNonEsiste = False
        Me.Conto2.zEventoBinocolo = False
        Me.Conto2.zINIfile = ""
        Me.Conto2.zLunCod = 80
        Me.Conto2.zLunLabel = 0
        Me.Conto2.zMaiuscolo = True
        Me.Conto2.zMaxLength = 32767
        Me.Conto2.zNomeCampoDescr = "Descrizione1"
        Me.Conto2.zNomeCampoDescr1 = ""
        Me.Conto2.zNomeCampoField = ""
        Me.Conto2.zNomeCampoIngresso = "cod"
        Me.Conto2.zObbligatorio = False
        Me.Conto2.zOrderBy = "cod"
        Me.Conto2.zOrdineDescrescente = False
        Me.Conto2.zPriorita = 0
        Me.Conto2.zRecordSource = ""
        Me.Conto2.zRsData = "TaRigheAutoAppr"
        Me.Conto2.zSt = Nothing
        Me.Conto2.zTipo = GetType(String)
        Me.Conto2.zTitolo = "Inrerrogazione conti"
        Me.Conto2.zToolTipDescrizione = Nothing
        Me.Conto2.zTrePt = True
        '
        'RevCh
        '
        Me.RevCh.BackColor = System.Drawing.Color.Transparent
        Me.RevCh.Location = New System.Drawing.Point(12, 196)
        Me.RevCh.Name = "RevCh"
        Me.RevCh.Size = New System.Drawing.Size(132, 23)
        Me.RevCh.TabIndex = 326
        Me.RevCh.Value = ""
        Me.RevCh.zAllineaDx = False
        Me.RevCh.zCaption = "Reverse Charge"
        Me.RevCh.zColoreBlu = False
        Me.RevCh.zDimensione = BrariZa.Varie.Dimensioni.grande
        Me.RevCh.zLunLabel = 80
        Me.RevCh.zMaiuscolo = False
        Me.RevCh.zMaxDecimali = -1
        Me.RevCh.zMaxLength = 32767
        Me.RevCh.zMultiLine = False
        Me.RevCh.zNomeCampoField = ""
        Me.RevCh.zNumDecimali = 2
        Me.RevCh.zPriorita = 0
        Me.RevCh.zRsData = "TaRigheAutoAppr"
        Me.RevCh.zTipo = GetType(Boolean)
        Me.RevCh.zToolTipDescrizione = Nothing
        '
        'Articolo
        '
        Me.Articolo.BackColor = System.Drawing.Color.Transparent
        Me.Articolo.Location = New System.Drawing.Point(56, 222)
        Me.Articolo.Name = "Articolo"
        Me.Articolo.Size = New System.Drawing.Size(50, 20)
        Me.Articolo.TabIndex = 325
        Me.Articolo.Value = ""
        Me.Articolo.zAllineaDx = False
        Me.Articolo.zCaption = "n.reg."
        Me.Articolo.zColoreBlu = False
        Me.Articolo.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.Articolo.zLunLabel = 0
        Me.Articolo.zMaiuscolo = False
        Me.Articolo.zMaxDecimali = -1
        Me.Articolo.zMaxLength = 32767
        Me.Articolo.zMultiLine = False
        Me.Articolo.zNomeCampoField = ""
        Me.Articolo.zNumDecimali = 2
        Me.Articolo.zPriorita = 0
        Me.Articolo.zRsData = "TaRigheAutoAppr"
        Me.Articolo.zTipo = GetType(String)
        Me.Articolo.zToolTipDescrizione = Nothing
        '
        'PosiAutoAppr
        '
        Me.PosiAutoAppr.BackColor = System.Drawing.Color.Transparent
        Me.PosiAutoAppr.Enabled = False
        Me.PosiAutoAppr.Location = New System.Drawing.Point(12, 221)
        Me.PosiAutoAppr.Name = "PosiAutoAppr"
        Me.PosiAutoAppr.Size = New System.Drawing.Size(38, 21)
        Me.PosiAutoAppr.TabIndex = 324
        Me.PosiAutoAppr.Value = ""
        Me.PosiAutoAppr.zAllineaDx = False
        Me.PosiAutoAppr.zCaption = "PosiAutoAppr"
        Me.PosiAutoAppr.zColoreBlu = False
        Me.PosiAutoAppr.zDimensione = BrariZa.Varie.Dimensioni.normale
        Me.PosiAutoAppr.zLunLabel = 0
        Me.PosiAutoAppr.zMaiuscolo = False
        Me.PosiAutoAppr.zMaxDecimali = -1
        Me.PosiAutoAppr.zMaxLength = 32767
        Me.PosiAutoAppr.zMultiLine = False
        Me.PosiAutoAppr.zNomeCampoField = "Posi"
        Me.PosiAutoAppr.zNumDecimali = 2
        Me.PosiAutoAppr.zPriorita = 0
        Me.PosiAutoAppr.zRsData = "TaRigheAutoAppr"
        Me.PosiAutoAppr.zTipo = GetType(String)
        Me.PosiAutoAppr.zToolTipDescrizione = Nothing
        '
        'Natura
        '
        Me.Natura.BackColor = System.Drawing.Color.Transparent
        Me.Natura.Location = New System.Drawing.Point(251, 17)
        Me.Natura.Name = "Natura"
        Me.Natura.Size = New System.Drawing.Size(284, 25)
        Me.Natura.TabIndex = 323
    End Sub
End Class
