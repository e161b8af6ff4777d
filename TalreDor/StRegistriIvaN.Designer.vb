Partial Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modifier it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StRegistriIvaN))
        Me.RivaSingoli = New System.Windows.Forms.CheckBox()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.FrameMeseTrim = New BrariZa.Frame()
        Me.StPerAccontoIva = New BrariZa.iDatiText()
        Me.MeseTrim = New BrariZa.RtCombo()
        Me.AnnoX = New BrariZa.Rt()
        Me.PEliminaLiquidazionePeriodo = New BrariZa.Bottone(Me.components)
        Me.Wizard1 = New BrariZa.Wizard()
        Me.WizardPage3 = New BrariZa.WizardPage()
        Me.Frame2 = New BrariZa.Frame()
        Me.StampoDtRic = New BrariZa.iDatiText()
        Me.PercProRata = New BrariZa.iDatiText()
        Me.ProRata = New BrariZa.iDatiText()
        Me.SoloTotaliCorrispettivi = New BrariZa.iDatiText()
        Me.NonCreoRegCont = New BrariZa.iDatiText()
        Me.TotPerControp = New BrariZa.iDatiText()
        Me.AnchePagam = New BrariZa.iDatiText()
        Me.FrameNprimaPag = New BrariZa.Frame()
        Me.NPrimaPag = New BrariZa.iDatiText()
        Me.McHelp4 = New BrariZa.McHelp()
        Me.VentilFinoADt = New BrariZa.iDatiText()
        Me.FrameConti = New BrariZa.Frame()
        Me.ContoIvaProRata = New BrariZa.Rt()
        Me.PercInteressi = New BrariZa.iDatiText()
        Me.ContoErario = New BrariZa.Rt()
        Me.ContoInteressi = New BrariZa.Rt()
        Me.CausaleErario = New BrariZa.Rt()
        Me.StampoIndirizzo = New BrariZa.iDatiText()
        Me.SoloTotali = New BrariZa.iDatiText()
        Me.Conferma = New BrariZa.Bottone(Me.components)
        Me.Indietro2 = New BrariZa.Bottone(Me.components)
        Me.WizardPage2 = New BrariZa.WizardPage()
        Me.LabelTotaliAnno = New BrariZa.Label(Me.components)
        Me.FrameAltriImporti = New BrariZa.Frame()
        Me.FrameForzImporti = New BrariZa.Frame()
        Me.ChiudiForzImporti = New BrariZa.Bottone(Me.components)
        Me.IdImp = New BrariZa.iDatiText()
        Me.CodAltroImporto = New BrariZa.iDatiText()
        Me.ConfermaForzImporti = New BrariZa.Bottone(Me.components)
        Me.DescrizioneAltroImporto = New BrariZa.iDatiText()
        Me.AltroImporto = New BrariZa.iDatiText()
        Me.GrigliaAltriImporti = New BrariZa.GrigliaX()
        Me.McHelp3 = New BrariZa.McHelp()
        Me.Avanti1 = New BrariZa.Bottone(Me.components)
        Me.Indietro1 = New BrariZa.Bottone(Me.components)
        Me.WizardPage1 = New BrariZa.WizardPage()
        Me.Frame1 = New BrariZa.Frame()
        Me.DaPagLiq = New BrariZa.iDatiText()
        Me.FrameForzaturaProt = New BrariZa.Frame()
        Me.Riva = New BrariZa.Rt()
        Me.IdReg = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.DaEst = New BrariZa.iDatiText()
        Me.AaEst = New BrariZa.iDatiText()
        Me.ConfermaDaNprotAaNprot = New BrariZa.Bottone(Me.components)
        Me.DaNprot = New BrariZa.iDatiText()
        Me.AaNprot = New BrariZa.iDatiText()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.GrigliaRiva = New BrariZa.GrigliaX()
        Me.Avanti0 = New BrariZa.Bottone(Me.components)
        Me.FrameMeseTrim.SuspendLayout()
        Me.Wizard1.SuspendLayout()
        Me.WizardPage3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.FrameNprimaPag.SuspendLayout()
        Me.FrameConti.SuspendLayout()
        Me.WizardPage2.SuspendLayout()
        Me.FrameAltriImporti.SuspendLayout()
        Me.FrameForzImporti.SuspendLayout()
        Me.WizardPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameForzaturaProt.SuspendLayout()
        Me.SuspendLayout()
        '
        'RivaSingoli
        '
        Me.RivaSingoli.AutoSize = True
        Me.RivaSingoli.Enabled = False
        Me.RivaSingoli.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RivaSingoli.Location = New System.Drawing.Point(670, 2)
        Me.RivaSingoli.Name = "RivaSingoli"
        Me.RivaSingoli.Size = New System.Drawing.Size(72, 16)
        Me.RivaSingoli.TabIndex = 76
        Me.RivaSingoli.Text = "RivaSIngoli"
        Me.RivaSingoli.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(463, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(303, 42)
        Me.Label2.TabIndex = 529
        Me.Label2.Text = "Registro iva unico: unica numerazione pagine per tutti i registri" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(per modificare il sist" & _
    "ema di numerazione andare su 'modifica impostazioni ditta')"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Small
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(25, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(390, 40)
        Me.McHelp1.TabIndex = 75
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp1.zFileDaAprire = "StRegistriIvaN-McHelp.html"
        '
        'FrameMeseTrim
        '
        Me.FrameMeseTrim.Controls.Add(Me.StPerAccontoIva)
        Me.FrameMeseTrim.Controls.Add(Me.MeseTrim)
        Me.FrameMeseTrim.Controls.Add(Me.AnnoX)
        Me.FrameMeseTrim.Controls.Add(Me.PEliminaLiquidazionePeriodo)
        Me.FrameMeseTrim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMeseTrim.Location = New System.Drawing.Point(25, 76)
        Me.FrameMeseTrim.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameMeseTrim.Name = "FrameMeseTrim"
        Me.FrameMeseTrim.Size = New System.Drawing.Size(717, 66)
        Me.FrameMeseTrim.TabIndex = 63
        Me.FrameMeseTrim.zCaption = "selezione periodo"
        Me.FrameMeseTrim.zColore = System.Drawing.Color.Transparent
        Me.FrameMeseTrim.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameMeseTrim.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameMeseTrim.zSpessoreBordo = 2
        Me.FrameMeseTrim.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameMeseTrim.zTred = False
        '
        'StPerAccontoIva
        '
        Me.StPerAccontoIva.BackColor = System.Drawing.Color.Transparent
        Me.StPerAccontoIva.Location = New System.Drawing.Point(362, 18)
        Me.StPerAccontoIva.Name = "StPerAccontoIva"
        Me.StPerAccontoIva.Size = New System.Drawing.Size(121, 33)
        Me.StPerAccontoIva.TabIndex = 120
        Me.StPerAccontoIva.Value = ""
        Me.StPerAccontoIva.zAllineaDx = False
        Me.StPerAccontoIva.zCaption = "Stampa per calcolare acconto IVA al 20/12"
        Me.StPerAccontoIva.zColoreBlu = False
        Me.StPerAccontoIva.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.StPerAccontoIva.zLunLabel = 100
        Me.StPerAccontoIva.zMaiuscolo = False
        Me.StPerAccontoIva.zMaxDecimali = -1
        Me.StPerAccontoIva.zMaxLength = 32767
        Me.StPerAccontoIva.zMultiLine = False
        Me.StPerAccontoIva.zNomeCampoField = Nothing
        Me.StPerAccontoIva.zNumDecimali = 2
        Me.StPerAccontoIva.zPriorita = 0
        Me.StPerAccontoIva.zRsData = ""
        Me.StPerAccontoIva.zTipo = GetType(Boolean)
        Me.StPerAccontoIva.zToolTipDescrizione = Nothing
        '
        'MeseTrim
        '
        Me.MeseTrim.BackColor = System.Drawing.SystemColors.Control
        Me.MeseTrim.Location = New System.Drawing.Point(134, 24)
        Me.MeseTrim.Name = "MeseTrim"
        Me.MeseTrim.Size = New System.Drawing.Size(209, 23)
        Me.MeseTrim.TabIndex = 60
        Me.MeseTrim.Value = ""
        Me.MeseTrim.zAllineaDx = False
        Me.MeseTrim.zCaption = "Periodo"
        Me.MeseTrim.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.MeseTrim.zLunLabel = 60
        Me.MeseTrim.zNomeCampoField = ""
        Me.MeseTrim.zPriorita = 0
        Me.MeseTrim.zRecordSource = ""
        Me.MeseTrim.zRsData = ""
        Me.MeseTrim.zT1Invisible = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(15, 25)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(106, 23)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 40
        Me.AnnoX.zMaiuscolo = True
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = True
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = False
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from anni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione zanni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'PEliminaLiquidazionePeriodo
        '
        Me.PEliminaLiquidazionePeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PEliminaLiquidazionePeriodo.ForeColor = System.Drawing.Color.Black
        Me.PEliminaLiquidazionePeriodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PEliminaLiquidazionePeriodo.Location = New System.Drawing.Point(578, 18)
        Me.PEliminaLiquidazionePeriodo.Name = "PEliminaLiquidazionePeriodo"
        Me.PEliminaLiquidazionePeriodo.Size = New System.Drawing.Size(126, 39)
        Me.PEliminaLiquidazionePeriodo.TabIndex = 61
        Me.PEliminaLiquidazionePeriodo.Text = "elimina stampa definitiva del periodo"
        Me.PEliminaLiquidazionePeriodo.UseVisualStyleBackColor = True
        Me.PEliminaLiquidazionePeriodo.zTipo = BrariZa.Bottone.TipiBottone.DestraTOndo
        Me.PEliminaLiquidazionePeriodo.zTred = False
        '
        'Wizard1
        '
        Me.Wizard1.BTNBackVisible = True
        Me.Wizard1.BTNCancelVisible = True
        Me.Wizard1.BTNNextVisible = True
        Me.Wizard1.Controls.Add(Me.WizardPage3)
        Me.Wizard1.Controls.Add(Me.WizardPage2)
        Me.Wizard1.Controls.Add(Me.WizardPage1)
        Me.Wizard1.Dock = System.Windows.Forms.DockStyle.None
        Me.Wizard1.Location = New System.Drawing.Point(27, 160)
        Me.Wizard1.Name = "Wizard1"
        Me.Wizard1.Size = New System.Drawing.Size(715, 476)
        Me.Wizard1.TabIndex = 63
        Me.Wizard1.zBTNbarraVisibile = False
        Me.Wizard1.zCaption = "stampa registri iva e liquidazione periodica"
        Me.Wizard1.zColoreLabel = System.Drawing.Color.Blue
        Me.Wizard1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.zPages.AddRange(New BrariZa.WizardPage() {Me.WizardPage1, Me.WizardPage2, Me.WizardPage3})
        Me.Wizard1.zSpessoreBordo = 2
        Me.Wizard1.zTred = False
        '
        'WizardPage3
        '
        Me.WizardPage3.Controls.Add(Me.Frame2)
        Me.WizardPage3.Controls.Add(Me.Conferma)
        Me.WizardPage3.Controls.Add(Me.Indietro2)
        Me.WizardPage3.Location = New System.Drawing.Point(2, 14)
        Me.WizardPage3.Name = "WizardPage3"
        Me.WizardPage3.Size = New System.Drawing.Size(711, 451)
        Me.WizardPage3.Style = BrariZa.WizardPageStyle.Interior
        Me.WizardPage3.TabIndex = 16
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.StampoDtRic)
        Me.Frame2.Controls.Add(Me.PercProRata)
        Me.Frame2.Controls.Add(Me.ProRata)
        Me.Frame2.Controls.Add(Me.SoloTotaliCorrispettivi)
        Me.Frame2.Controls.Add(Me.NonCreoRegCont)
        Me.Frame2.Controls.Add(Me.TotPerControp)
        Me.Frame2.Controls.Add(Me.AnchePagam)
        Me.Frame2.Controls.Add(Me.FrameNprimaPag)
        Me.Frame2.Controls.Add(Me.McHelp4)
        Me.Frame2.Controls.Add(Me.VentilFinoADt)
        Me.Frame2.Controls.Add(Me.FrameConti)
        Me.Frame2.Controls.Add(Me.StampoIndirizzo)
        Me.Frame2.Controls.Add(Me.SoloTotali)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(44, 16)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(633, 380)
        Me.Frame2.TabIndex = 116
        Me.Frame2.zCaption = "Passo 3: dati per registrazioni automatiche, n.pagina ed altre opzioni"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'StampoDtRic
        '
        Me.StampoDtRic.BackColor = System.Drawing.Color.Transparent
        Me.StampoDtRic.Location = New System.Drawing.Point(9, 357)
        Me.StampoDtRic.Name = "StampoDtRic"
        Me.StampoDtRic.Size = New System.Drawing.Size(360, 23)
        Me.StampoDtRic.TabIndex = 122
        Me.StampoDtRic.Value = ""
        Me.StampoDtRic.zAllineaDx = False
        Me.StampoDtRic.zCaption = "Stampo data ricezione fatture"
        Me.StampoDtRic.zColoreBlu = False
        Me.StampoDtRic.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.StampoDtRic.zLunLabel = 100
        Me.StampoDtRic.zMaiuscolo = False
        Me.StampoDtRic.zMaxDecimali = -1
        Me.StampoDtRic.zMaxLength = 32767
        Me.StampoDtRic.zMultiLine = False
        Me.StampoDtRic.zNomeCampoField = Nothing
        Me.StampoDtRic.zNumDecimali = 2
        Me.StampoDtRic.zPriorita = 0
        Me.StampoDtRic.zRsData = ""
        Me.StampoDtRic.zTipo = GetType(Boolean)
        Me.StampoDtRic.zToolTipDescrizione = Nothing
        '
        'PercProRata
        '
        Me.PercProRata.BackColor = System.Drawing.Color.Transparent
        Me.PercProRata.Enabled = False
        Me.PercProRata.Location = New System.Drawing.Point(77, 228)
        Me.PercProRata.Name = "PercProRata"
        Me.PercProRata.Size = New System.Drawing.Size(358, 23)
        Me.PercProRata.TabIndex = 47
        Me.PercProRata.Value = ""
        Me.PercProRata.zAllineaDx = False
        Me.PercProRata.zCaption = "percentuale di detraibilità dell’IVA sugli acquisti"
        Me.PercProRata.zColoreBlu = False
        Me.PercProRata.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.PercProRata.zLunLabel = 300
        Me.PercProRata.zMaiuscolo = False
        Me.PercProRata.zMaxDecimali = -1
        Me.PercProRata.zMaxLength = 32767
        Me.PercProRata.zMultiLine = False
        Me.PercProRata.zNomeCampoField = Nothing
        Me.PercProRata.zNumDecimali = 2
        Me.PercProRata.zPriorita = 0
        Me.PercProRata.zRsData = ""
        Me.PercProRata.zTipo = GetType(Decimal)
        Me.PercProRata.zToolTipDescrizione = Nothing
        '
        'ProRata
        '
        Me.ProRata.BackColor = System.Drawing.Color.Transparent
        Me.ProRata.Enabled = False
        Me.ProRata.Location = New System.Drawing.Point(8, 228)
        Me.ProRata.Name = "ProRata"
        Me.ProRata.Size = New System.Drawing.Size(82, 23)
        Me.ProRata.TabIndex = 121
        Me.ProRata.Value = ""
        Me.ProRata.zAllineaDx = False
        Me.ProRata.zCaption = "ProRata"
        Me.ProRata.zColoreBlu = False
        Me.ProRata.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ProRata.zLunLabel = 100
        Me.ProRata.zMaiuscolo = False
        Me.ProRata.zMaxDecimali = -1
        Me.ProRata.zMaxLength = 32767
        Me.ProRata.zMultiLine = False
        Me.ProRata.zNomeCampoField = Nothing
        Me.ProRata.zNumDecimali = 2
        Me.ProRata.zPriorita = 0
        Me.ProRata.zRsData = ""
        Me.ProRata.zTipo = GetType(Boolean)
        Me.ProRata.zToolTipDescrizione = Nothing
        '
        'SoloTotaliCorrispettivi
        '
        Me.SoloTotaliCorrispettivi.BackColor = System.Drawing.Color.Transparent
        Me.SoloTotaliCorrispettivi.Location = New System.Drawing.Point(8, 338)
        Me.SoloTotaliCorrispettivi.Name = "SoloTotaliCorrispettivi"
        Me.SoloTotaliCorrispettivi.Size = New System.Drawing.Size(360, 23)
        Me.SoloTotaliCorrispettivi.TabIndex = 120
        Me.SoloTotaliCorrispettivi.Value = ""
        Me.SoloTotaliCorrispettivi.zAllineaDx = False
        Me.SoloTotaliCorrispettivi.zCaption = "Corrispettivi: non stampo dettaglio scritture ma solo totali"
        Me.SoloTotaliCorrispettivi.zColoreBlu = False
        Me.SoloTotaliCorrispettivi.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.SoloTotaliCorrispettivi.zLunLabel = 100
        Me.SoloTotaliCorrispettivi.zMaiuscolo = False
        Me.SoloTotaliCorrispettivi.zMaxDecimali = -1
        Me.SoloTotaliCorrispettivi.zMaxLength = 32767
        Me.SoloTotaliCorrispettivi.zMultiLine = False
        Me.SoloTotaliCorrispettivi.zNomeCampoField = Nothing
        Me.SoloTotaliCorrispettivi.zNumDecimali = 2
        Me.SoloTotaliCorrispettivi.zPriorita = 0
        Me.SoloTotaliCorrispettivi.zRsData = ""
        Me.SoloTotaliCorrispettivi.zTipo = GetType(Boolean)
        Me.SoloTotaliCorrispettivi.zToolTipDescrizione = Nothing
        '
        'NonCreoRegCont
        '
        Me.NonCreoRegCont.BackColor = System.Drawing.Color.Transparent
        Me.NonCreoRegCont.Location = New System.Drawing.Point(381, 65)
        Me.NonCreoRegCont.Name = "NonCreoRegCont"
        Me.NonCreoRegCont.Size = New System.Drawing.Size(235, 20)
        Me.NonCreoRegCont.TabIndex = 119
        Me.NonCreoRegCont.Value = ""
        Me.NonCreoRegCont.zAllineaDx = False
        Me.NonCreoRegCont.zCaption = "non creo le registrazioni contabili automatiche"
        Me.NonCreoRegCont.zColoreBlu = False
        Me.NonCreoRegCont.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.NonCreoRegCont.zLunLabel = 100
        Me.NonCreoRegCont.zMaiuscolo = False
        Me.NonCreoRegCont.zMaxDecimali = -1
        Me.NonCreoRegCont.zMaxLength = 32767
        Me.NonCreoRegCont.zMultiLine = False
        Me.NonCreoRegCont.zNomeCampoField = Nothing
        Me.NonCreoRegCont.zNumDecimali = 2
        Me.NonCreoRegCont.zPriorita = 0
        Me.NonCreoRegCont.zRsData = ""
        Me.NonCreoRegCont.zTipo = GetType(Boolean)
        Me.NonCreoRegCont.zToolTipDescrizione = Nothing
        '
        'TotPerControp
        '
        Me.TotPerControp.BackColor = System.Drawing.Color.Transparent
        Me.TotPerControp.Location = New System.Drawing.Point(8, 318)
        Me.TotPerControp.Name = "TotPerControp"
        Me.TotPerControp.Size = New System.Drawing.Size(229, 23)
        Me.TotPerControp.TabIndex = 118
        Me.TotPerControp.Value = ""
        Me.TotPerControp.zAllineaDx = False
        Me.TotPerControp.zCaption = "Stampo totali per contropartita"
        Me.TotPerControp.zColoreBlu = False
        Me.TotPerControp.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.TotPerControp.zLunLabel = 100
        Me.TotPerControp.zMaiuscolo = False
        Me.TotPerControp.zMaxDecimali = -1
        Me.TotPerControp.zMaxLength = 32767
        Me.TotPerControp.zMultiLine = False
        Me.TotPerControp.zNomeCampoField = Nothing
        Me.TotPerControp.zNumDecimali = 2
        Me.TotPerControp.zPriorita = 0
        Me.TotPerControp.zRsData = ""
        Me.TotPerControp.zTipo = GetType(Boolean)
        Me.TotPerControp.zToolTipDescrizione = Nothing
        '
        'AnchePagam
        '
        Me.AnchePagam.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagam.Location = New System.Drawing.Point(8, 297)
        Me.AnchePagam.Name = "AnchePagam"
        Me.AnchePagam.Size = New System.Drawing.Size(275, 23)
        Me.AnchePagam.TabIndex = 117
        Me.AnchePagam.Value = ""
        Me.AnchePagam.zAllineaDx = False
        Me.AnchePagam.zCaption = "Anche estremi dei pagamenti delle fatture"
        Me.AnchePagam.zColoreBlu = False
        Me.AnchePagam.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AnchePagam.zLunLabel = 100
        Me.AnchePagam.zMaiuscolo = False
        Me.AnchePagam.zMaxDecimali = -1
        Me.AnchePagam.zMaxLength = 32767
        Me.AnchePagam.zMultiLine = False
        Me.AnchePagam.zNomeCampoField = Nothing
        Me.AnchePagam.zNumDecimali = 2
        Me.AnchePagam.zPriorita = 0
        Me.AnchePagam.zRsData = ""
        Me.AnchePagam.zTipo = GetType(Boolean)
        Me.AnchePagam.zToolTipDescrizione = Nothing
        '
        'FrameNprimaPag
        '
        Me.FrameNprimaPag.Controls.Add(Me.NPrimaPag)
        Me.FrameNprimaPag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameNprimaPag.Location = New System.Drawing.Point(386, 323)
        Me.FrameNprimaPag.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameNprimaPag.Name = "FrameNprimaPag"
        Me.FrameNprimaPag.Size = New System.Drawing.Size(238, 32)
        Me.FrameNprimaPag.TabIndex = 116
        Me.FrameNprimaPag.zCaption = ""
        Me.FrameNprimaPag.zColore = System.Drawing.Color.Transparent
        Me.FrameNprimaPag.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameNprimaPag.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameNprimaPag.zSpessoreBordo = 2
        Me.FrameNprimaPag.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameNprimaPag.zTred = False
        '
        'NPrimaPag
        '
        Me.NPrimaPag.BackColor = System.Drawing.Color.Transparent
        Me.NPrimaPag.Location = New System.Drawing.Point(12, 6)
        Me.NPrimaPag.Name = "NPrimaPag"
        Me.NPrimaPag.Size = New System.Drawing.Size(207, 23)
        Me.NPrimaPag.TabIndex = 47
        Me.NPrimaPag.Value = ""
        Me.NPrimaPag.zAllineaDx = False
        Me.NPrimaPag.zCaption = "Numero prima pagina n."
        Me.NPrimaPag.zColoreBlu = False
        Me.NPrimaPag.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.NPrimaPag.zLunLabel = 150
        Me.NPrimaPag.zMaiuscolo = False
        Me.NPrimaPag.zMaxDecimali = -1
        Me.NPrimaPag.zMaxLength = 32767
        Me.NPrimaPag.zMultiLine = False
        Me.NPrimaPag.zNomeCampoField = Nothing
        Me.NPrimaPag.zNumDecimali = 2
        Me.NPrimaPag.zPriorita = 0
        Me.NPrimaPag.zRsData = ""
        Me.NPrimaPag.zTipo = GetType(Short)
        Me.NPrimaPag.zToolTipDescrizione = Nothing
        '
        'McHelp4
        '
        Me.McHelp4.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp4.Location = New System.Drawing.Point(10, 25)
        Me.McHelp4.Name = "McHelp4"
        Me.McHelp4.Size = New System.Drawing.Size(323, 40)
        Me.McHelp4.TabIndex = 115
        Me.McHelp4.TabStop = False
        Me.McHelp4.zCaption = "Clicca quì per istruzioni su registrazioni automatiche, n.pagina ed altre opzioni"
        Me.McHelp4.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp4.zFileDaAprire = "StRegistriIvaN-McHelp.html#Passo3"
        '
        'VentilFinoADt
        '
        Me.VentilFinoADt.BackColor = System.Drawing.Color.Transparent
        Me.VentilFinoADt.Location = New System.Drawing.Point(8, 199)
        Me.VentilFinoADt.Name = "VentilFinoADt"
        Me.VentilFinoADt.Size = New System.Drawing.Size(598, 23)
        Me.VentilFinoADt.TabIndex = 47
        Me.VentilFinoADt.Value = ""
        Me.VentilFinoADt.zAllineaDx = False
        Me.VentilFinoADt.zCaption = "ventilazione dei corrispettivi: prendo in considerazione gli acquisti registrati f" & _
    "ino al"
        Me.VentilFinoADt.zColoreBlu = False
        Me.VentilFinoADt.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.VentilFinoADt.zLunLabel = 530
        Me.VentilFinoADt.zMaiuscolo = False
        Me.VentilFinoADt.zMaxDecimali = -1
        Me.VentilFinoADt.zMaxLength = 32767
        Me.VentilFinoADt.zMultiLine = False
        Me.VentilFinoADt.zNomeCampoField = Nothing
        Me.VentilFinoADt.zNumDecimali = 2
        Me.VentilFinoADt.zPriorita = 0
        Me.VentilFinoADt.zRsData = ""
        Me.VentilFinoADt.zTipo = GetType(Date)
        Me.VentilFinoADt.zToolTipDescrizione = Nothing
        '
        'FrameConti
        '
        Me.FrameConti.Controls.Add(Me.ContoIvaProRata)
        Me.FrameConti.Controls.Add(Me.PercInteressi)
        Me.FrameConti.Controls.Add(Me.ContoErario)
        Me.FrameConti.Controls.Add(Me.ContoInteressi)
        Me.FrameConti.Controls.Add(Me.CausaleErario)
        Me.FrameConti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameConti.Location = New System.Drawing.Point(7, 72)
        Me.FrameConti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameConti.Name = "FrameConti"
        Me.FrameConti.Size = New System.Drawing.Size(614, 120)
        Me.FrameConti.TabIndex = 111
        Me.FrameConti.zCaption = "dati per registrazioni contabili automatiche"
        Me.FrameConti.zColore = System.Drawing.Color.Transparent
        Me.FrameConti.zColoreLabel = System.Drawing.Color.Black
        Me.FrameConti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameConti.zSpessoreBordo = 1
        Me.FrameConti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameConti.zTred = False
        '
        'ContoIvaProRata
        '
        Me.ContoIvaProRata.BackColor = System.Drawing.Color.Transparent
        Me.ContoIvaProRata.Location = New System.Drawing.Point(4, 44)
        Me.ContoIvaProRata.Name = "ContoIvaProRata"
        Me.ContoIvaProRata.Size = New System.Drawing.Size(598, 23)
        Me.ContoIvaProRata.TabIndex = 111
        Me.ContoIvaProRata.Value = ""
        Me.ContoIvaProRata.zAllineaDx = False
        Me.ContoIvaProRata.zCaption = "ProRata: conto iva non detr."
        Me.ContoIvaProRata.zColoreBlu = False
        Me.ContoIvaProRata.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoIvaProRata.zEsceAncheSeNonEsiste = False
        Me.ContoIvaProRata.zEventoBinocolo = True
        Me.ContoIvaProRata.zINIfile = "RegistriIva,ContoIvaProRata"
        Me.ContoIvaProRata.zLunCod = 80
        Me.ContoIvaProRata.zLunLabel = 190
        Me.ContoIvaProRata.zMaiuscolo = True
        Me.ContoIvaProRata.zMaxLength = 32767
        Me.ContoIvaProRata.zNomeCampoDescr = "Descrizione1"
        Me.ContoIvaProRata.zNomeCampoDescr1 = ""
        Me.ContoIvaProRata.zNomeCampoField = ""
        Me.ContoIvaProRata.zNomeCampoIngresso = "cod"
        Me.ContoIvaProRata.zObbligatorio = False
        Me.ContoIvaProRata.zOrderBy = "cod"
        Me.ContoIvaProRata.zOrdineDescrescente = False
        Me.ContoIvaProRata.zPriorita = 0
        Me.ContoIvaProRata.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoIvaProRata.zRsData = "TaInte"
        Me.ContoIvaProRata.zSt = Nothing
        Me.ContoIvaProRata.zTipo = GetType(String)
        Me.ContoIvaProRata.zTitolo = ""
        Me.ContoIvaProRata.zToolTipDescrizione = Nothing
        Me.ContoIvaProRata.zTrePt = True
        '
        'PercInteressi
        '
        Me.PercInteressi.BackColor = System.Drawing.Color.Transparent
        Me.PercInteressi.Location = New System.Drawing.Point(1, 94)
        Me.PercInteressi.Name = "PercInteressi"
        Me.PercInteressi.Size = New System.Drawing.Size(153, 23)
        Me.PercInteressi.TabIndex = 47
        Me.PercInteressi.Value = ""
        Me.PercInteressi.zAllineaDx = False
        Me.PercInteressi.zCaption = "iva trim: interessi% "
        Me.PercInteressi.zColoreBlu = False
        Me.PercInteressi.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.PercInteressi.zLunLabel = 123
        Me.PercInteressi.zMaiuscolo = False
        Me.PercInteressi.zMaxDecimali = -1
        Me.PercInteressi.zMaxLength = 32767
        Me.PercInteressi.zMultiLine = False
        Me.PercInteressi.zNomeCampoField = Nothing
        Me.PercInteressi.zNumDecimali = 2
        Me.PercInteressi.zPriorita = 0
        Me.PercInteressi.zRsData = ""
        Me.PercInteressi.zTipo = GetType(Decimal)
        Me.PercInteressi.zToolTipDescrizione = Nothing
        '
        'ContoErario
        '
        Me.ContoErario.BackColor = System.Drawing.Color.Transparent
        Me.ContoErario.Location = New System.Drawing.Point(4, 19)
        Me.ContoErario.Name = "ContoErario"
        Me.ContoErario.Size = New System.Drawing.Size(598, 23)
        Me.ContoErario.TabIndex = 108
        Me.ContoErario.Value = ""
        Me.ContoErario.zAllineaDx = False
        Me.ContoErario.zCaption = "conto 'erario c/to iva'"
        Me.ContoErario.zColoreBlu = False
        Me.ContoErario.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoErario.zEsceAncheSeNonEsiste = False
        Me.ContoErario.zEventoBinocolo = True
        Me.ContoErario.zINIfile = "RegistriIva,ContoErario"
        Me.ContoErario.zLunCod = 80
        Me.ContoErario.zLunLabel = 190
        Me.ContoErario.zMaiuscolo = True
        Me.ContoErario.zMaxLength = 32767
        Me.ContoErario.zNomeCampoDescr = "Descrizione1"
        Me.ContoErario.zNomeCampoDescr1 = ""
        Me.ContoErario.zNomeCampoField = ""
        Me.ContoErario.zNomeCampoIngresso = "cod"
        Me.ContoErario.zObbligatorio = False
        Me.ContoErario.zOrderBy = "cod"
        Me.ContoErario.zOrdineDescrescente = False
        Me.ContoErario.zPriorita = 0
        Me.ContoErario.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoErario.zRsData = "TaInte"
        Me.ContoErario.zSt = Nothing
        Me.ContoErario.zTipo = GetType(String)
        Me.ContoErario.zTitolo = ""
        Me.ContoErario.zToolTipDescrizione = Nothing
        Me.ContoErario.zTrePt = True
        '
        'ContoInteressi
        '
        Me.ContoInteressi.BackColor = System.Drawing.Color.Transparent
        Me.ContoInteressi.Location = New System.Drawing.Point(155, 94)
        Me.ContoInteressi.Name = "ContoInteressi"
        Me.ContoInteressi.Size = New System.Drawing.Size(451, 23)
        Me.ContoInteressi.TabIndex = 110
        Me.ContoInteressi.Value = ""
        Me.ContoInteressi.zAllineaDx = False
        Me.ContoInteressi.zCaption = "conto"
        Me.ContoInteressi.zColoreBlu = False
        Me.ContoInteressi.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ContoInteressi.zEsceAncheSeNonEsiste = False
        Me.ContoInteressi.zEventoBinocolo = True
        Me.ContoInteressi.zINIfile = "RegistriIva,ContoInteressi"
        Me.ContoInteressi.zLunCod = 80
        Me.ContoInteressi.zLunLabel = 40
        Me.ContoInteressi.zMaiuscolo = True
        Me.ContoInteressi.zMaxLength = 32767
        Me.ContoInteressi.zNomeCampoDescr = "Descrizione1"
        Me.ContoInteressi.zNomeCampoDescr1 = ""
        Me.ContoInteressi.zNomeCampoField = ""
        Me.ContoInteressi.zNomeCampoIngresso = "cod"
        Me.ContoInteressi.zObbligatorio = False
        Me.ContoInteressi.zOrderBy = "cod"
        Me.ContoInteressi.zOrdineDescrescente = False
        Me.ContoInteressi.zPriorita = 0
        Me.ContoInteressi.zRecordSource = "Select * from Anagrafiche where cfp='P' and ContoRiepCF='P'"
        Me.ContoInteressi.zRsData = "TaInte"
        Me.ContoInteressi.zSt = Nothing
        Me.ContoInteressi.zTipo = GetType(String)
        Me.ContoInteressi.zTitolo = ""
        Me.ContoInteressi.zToolTipDescrizione = Nothing
        Me.ContoInteressi.zTrePt = True
        '
        'CausaleErario
        '
        Me.CausaleErario.BackColor = System.Drawing.Color.Transparent
        Me.CausaleErario.Location = New System.Drawing.Point(4, 68)
        Me.CausaleErario.Name = "CausaleErario"
        Me.CausaleErario.Size = New System.Drawing.Size(596, 23)
        Me.CausaleErario.TabIndex = 109
        Me.CausaleErario.Value = ""
        Me.CausaleErario.zAllineaDx = False
        Me.CausaleErario.zCaption = "causale contabile giro erario"
        Me.CausaleErario.zColoreBlu = False
        Me.CausaleErario.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.CausaleErario.zEsceAncheSeNonEsiste = False
        Me.CausaleErario.zEventoBinocolo = False
        Me.CausaleErario.zINIfile = "RegistriIva,CausaleErario"
        Me.CausaleErario.zLunCod = 80
        Me.CausaleErario.zLunLabel = 190
        Me.CausaleErario.zMaiuscolo = True
        Me.CausaleErario.zMaxLength = 32767
        Me.CausaleErario.zNomeCampoDescr = "Descrizione"
        Me.CausaleErario.zNomeCampoDescr1 = ""
        Me.CausaleErario.zNomeCampoField = ""
        Me.CausaleErario.zNomeCampoIngresso = "Cod"
        Me.CausaleErario.zObbligatorio = False
        Me.CausaleErario.zOrderBy = "Cod"
        Me.CausaleErario.zOrdineDescrescente = False
        Me.CausaleErario.zPriorita = 0
        Me.CausaleErario.zRecordSource = "select * from causaliArt"
        Me.CausaleErario.zRsData = "TaInte"
        Me.CausaleErario.zSt = Nothing
        Me.CausaleErario.zTipo = GetType(String)
        Me.CausaleErario.zTitolo = ""
        Me.CausaleErario.zToolTipDescrizione = Nothing
        Me.CausaleErario.zTrePt = True
        '
        'StampoIndirizzo
        '
        Me.StampoIndirizzo.BackColor = System.Drawing.Color.Transparent
        Me.StampoIndirizzo.Location = New System.Drawing.Point(8, 257)
        Me.StampoIndirizzo.Name = "StampoIndirizzo"
        Me.StampoIndirizzo.Size = New System.Drawing.Size(325, 23)
        Me.StampoIndirizzo.TabIndex = 71
        Me.StampoIndirizzo.Value = ""
        Me.StampoIndirizzo.zAllineaDx = False
        Me.StampoIndirizzo.zCaption = "Stampo indirizzo e partita iva dei clienti e fornitori"
        Me.StampoIndirizzo.zColoreBlu = False
        Me.StampoIndirizzo.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.StampoIndirizzo.zLunLabel = 100
        Me.StampoIndirizzo.zMaiuscolo = False
        Me.StampoIndirizzo.zMaxDecimali = -1
        Me.StampoIndirizzo.zMaxLength = 32767
        Me.StampoIndirizzo.zMultiLine = False
        Me.StampoIndirizzo.zNomeCampoField = Nothing
        Me.StampoIndirizzo.zNumDecimali = 2
        Me.StampoIndirizzo.zPriorita = 0
        Me.StampoIndirizzo.zRsData = ""
        Me.StampoIndirizzo.zTipo = GetType(Boolean)
        Me.StampoIndirizzo.zToolTipDescrizione = Nothing
        '
        'SoloTotali
        '
        Me.SoloTotali.BackColor = System.Drawing.Color.Transparent
        Me.SoloTotali.Location = New System.Drawing.Point(8, 277)
        Me.SoloTotali.Name = "SoloTotali"
        Me.SoloTotali.Size = New System.Drawing.Size(452, 23)
        Me.SoloTotali.TabIndex = 70
        Me.SoloTotali.Value = ""
        Me.SoloTotali.zAllineaDx = False
        Me.SoloTotali.zCaption = "Stampo solo totali iva per registro e liquidazione iva (no dettaglio fatture)"
        Me.SoloTotali.zColoreBlu = False
        Me.SoloTotali.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.SoloTotali.zLunLabel = 100
        Me.SoloTotali.zMaiuscolo = False
        Me.SoloTotali.zMaxDecimali = -1
        Me.SoloTotali.zMaxLength = 32767
        Me.SoloTotali.zMultiLine = False
        Me.SoloTotali.zNomeCampoField = Nothing
        Me.SoloTotali.zNumDecimali = 2
        Me.SoloTotali.zPriorita = 0
        Me.SoloTotali.zRsData = ""
        Me.SoloTotali.zTipo = GetType(Boolean)
        Me.SoloTotali.zToolTipDescrizione = Nothing
        '
        'Conferma
        '
        Me.Conferma.AutoSize = True
        Me.Conferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Conferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Conferma.ForeColor = System.Drawing.Color.Blue
        Me.Conferma.Image = CType(resources.GetObject("Conferma.Image"), System.Drawing.Image)
        Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Conferma.Location = New System.Drawing.Point(399, 403)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(250, 33)
        Me.Conferma.TabIndex = 43
        Me.Conferma.Text = "Conferma stampa registri iva"
        Me.Conferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Conferma.UseVisualStyleBackColor = True
        Me.Conferma.zTipo = BrariZa.Bottone.TipiBottone.DefaultOK
        Me.Conferma.zTred = False
        '
        'Indietro2
        '
        Me.Indietro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Indietro2.ForeColor = System.Drawing.Color.Black
        Me.Indietro2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Indietro2.Location = New System.Drawing.Point(274, 403)
        Me.Indietro2.Name = "Indietro2"
        Me.Indietro2.Size = New System.Drawing.Size(104, 32)
        Me.Indietro2.TabIndex = 114
        Me.Indietro2.Text = "Indietro"
        Me.Indietro2.UseVisualStyleBackColor = True
        Me.Indietro2.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.Indietro2.zTred = False
        '
        'WizardPage2
        '
        Me.WizardPage2.Controls.Add(Me.LabelTotaliAnno)
        Me.WizardPage2.Controls.Add(Me.FrameAltriImporti)
        Me.WizardPage2.Controls.Add(Me.Avanti1)
        Me.WizardPage2.Controls.Add(Me.Indietro1)
        Me.WizardPage2.Location = New System.Drawing.Point(2, 14)
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Size = New System.Drawing.Size(711, 451)
        Me.WizardPage2.Style = BrariZa.WizardPageStyle.Interior
        Me.WizardPage2.TabIndex = 15
        '
        'LabelTotaliAnno
        '
        Me.LabelTotaliAnno.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelTotaliAnno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelTotaliAnno.Location = New System.Drawing.Point(15, 147)
        Me.LabelTotaliAnno.Name = "LabelTotaliAnno"
        Me.LabelTotaliAnno.Size = New System.Drawing.Size(660, 116)
        Me.LabelTotaliAnno.TabIndex = 528
        Me.LabelTotaliAnno.Text = resources.GetString("LabelTotaliAnno.Text")
        Me.LabelTotaliAnno.zDimensione = BrariZa.Varie.Dimensioni.Medium
        '
        'FrameAltriImporti
        '
        Me.FrameAltriImporti.Controls.Add(Me.FrameForzImporti)
        Me.FrameAltriImporti.Controls.Add(Me.GrigliaAltriImporti)
        Me.FrameAltriImporti.Controls.Add(Me.McHelp3)
        Me.FrameAltriImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameAltriImporti.Location = New System.Drawing.Point(49, 26)
        Me.FrameAltriImporti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameAltriImporti.Name = "FrameAltriImporti"
        Me.FrameAltriImporti.Size = New System.Drawing.Size(587, 361)
        Me.FrameAltriImporti.TabIndex = 81
        Me.FrameAltriImporti.zCaption = "Passo 2: controllare o modificare Importi da sommare o dedurre dal versamento iva" & _
    ""
        Me.FrameAltriImporti.zColore = System.Drawing.Color.Transparent
        Me.FrameAltriImporti.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameAltriImporti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameAltriImporti.zSpessoreBordo = 1
        Me.FrameAltriImporti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameAltriImporti.zTred = False
        '
        'FrameForzImporti
        '
        Me.FrameForzImporti.Controls.Add(Me.ChiudiForzImporti)
        Me.FrameForzImporti.Controls.Add(Me.IdImp)
        Me.FrameForzImporti.Controls.Add(Me.CodAltroImporto)
        Me.FrameForzImporti.Controls.Add(Me.ConfermaForzImporti)
        Me.FrameForzImporti.Controls.Add(Me.DescrizioneAltroImporto)
        Me.FrameForzImporti.Controls.Add(Me.AltroImporto)
        Me.FrameForzImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameForzImporti.Location = New System.Drawing.Point(14, 285)
        Me.FrameForzImporti.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameForzImporti.Name = "FrameForzImporti"
        Me.FrameForzImporti.Size = New System.Drawing.Size(551, 67)
        Me.FrameForzImporti.TabIndex = 61
        Me.FrameForzImporti.zCaption = ""
        Me.FrameForzImporti.zColore = System.Drawing.Color.Transparent
        Me.FrameForzImporti.zColoreLabel = System.Drawing.Color.Black
        Me.FrameForzImporti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameForzImporti.zSpessoreBordo = 1
        Me.FrameForzImporti.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameForzImporti.zTred = False
        '
        'ChiudiForzImporti
        '
        Me.ChiudiForzImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ChiudiForzImporti.ForeColor = System.Drawing.Color.Black
        Me.ChiudiForzImporti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChiudiForzImporti.Location = New System.Drawing.Point(477, 34)
        Me.ChiudiForzImporti.Name = "ChiudiForzImporti"
        Me.ChiudiForzImporti.Size = New System.Drawing.Size(58, 23)
        Me.ChiudiForzImporti.TabIndex = 52
        Me.ChiudiForzImporti.Text = "chiudi"
        Me.ChiudiForzImporti.UseVisualStyleBackColor = True
        Me.ChiudiForzImporti.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.ChiudiForzImporti.zTred = False
        '
        'IdImp
        '
        Me.IdImp.BackColor = System.Drawing.Color.Transparent
        Me.IdImp.Enabled = False
        Me.IdImp.Location = New System.Drawing.Point(477, 2)
        Me.IdImp.Name = "IdImp"
        Me.IdImp.Size = New System.Drawing.Size(25, 24)
        Me.IdImp.TabIndex = 51
        Me.IdImp.Value = ""
        Me.IdImp.zAllineaDx = False
        Me.IdImp.zCaption = "IdImp"
        Me.IdImp.zColoreBlu = False
        Me.IdImp.zDimensione = BrariZa.Varie.Dimensioni.TreSpazi
        Me.IdImp.zLunLabel = 0
        Me.IdImp.zMaiuscolo = False
        Me.IdImp.zMaxDecimali = -1
        Me.IdImp.zMaxLength = 32767
        Me.IdImp.zMultiLine = False
        Me.IdImp.zNomeCampoField = Nothing
        Me.IdImp.zNumDecimali = 2
        Me.IdImp.zPriorita = 0
        Me.IdImp.zRsData = ""
        Me.IdImp.zTipo = GetType(Short)
        Me.IdImp.zToolTipDescrizione = Nothing
        '
        'CodAltroImporto
        '
        Me.CodAltroImporto.BackColor = System.Drawing.Color.Transparent
        Me.CodAltroImporto.Enabled = False
        Me.CodAltroImporto.Location = New System.Drawing.Point(436, 3)
        Me.CodAltroImporto.Name = "CodAltroImporto"
        Me.CodAltroImporto.Size = New System.Drawing.Size(35, 24)
        Me.CodAltroImporto.TabIndex = 49
        Me.CodAltroImporto.Value = ""
        Me.CodAltroImporto.zAllineaDx = False
        Me.CodAltroImporto.zCaption = "cod"
        Me.CodAltroImporto.zColoreBlu = False
        Me.CodAltroImporto.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.CodAltroImporto.zLunLabel = 0
        Me.CodAltroImporto.zMaiuscolo = False
        Me.CodAltroImporto.zMaxDecimali = -1
        Me.CodAltroImporto.zMaxLength = 32767
        Me.CodAltroImporto.zMultiLine = False
        Me.CodAltroImporto.zNomeCampoField = Nothing
        Me.CodAltroImporto.zNumDecimali = 2
        Me.CodAltroImporto.zPriorita = 0
        Me.CodAltroImporto.zRsData = ""
        Me.CodAltroImporto.zTipo = GetType(String)
        Me.CodAltroImporto.zToolTipDescrizione = Nothing
        '
        'ConfermaForzImporti
        '
        Me.ConfermaForzImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ConfermaForzImporti.ForeColor = System.Drawing.Color.Black
        Me.ConfermaForzImporti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaForzImporti.Location = New System.Drawing.Point(370, 34)
        Me.ConfermaForzImporti.Name = "ConfermaForzImporti"
        Me.ConfermaForzImporti.Size = New System.Drawing.Size(101, 23)
        Me.ConfermaForzImporti.TabIndex = 48
        Me.ConfermaForzImporti.Text = "conferma"
        Me.ConfermaForzImporti.UseVisualStyleBackColor = True
        Me.ConfermaForzImporti.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.ConfermaForzImporti.zTred = False
        '
        'DescrizioneAltroImporto
        '
        Me.DescrizioneAltroImporto.BackColor = System.Drawing.Color.Transparent
        Me.DescrizioneAltroImporto.Location = New System.Drawing.Point(9, 2)
        Me.DescrizioneAltroImporto.Name = "DescrizioneAltroImporto"
        Me.DescrizioneAltroImporto.Size = New System.Drawing.Size(427, 23)
        Me.DescrizioneAltroImporto.TabIndex = 44
        Me.DescrizioneAltroImporto.Value = ""
        Me.DescrizioneAltroImporto.zAllineaDx = False
        Me.DescrizioneAltroImporto.zCaption = "Descrizione"
        Me.DescrizioneAltroImporto.zColoreBlu = False
        Me.DescrizioneAltroImporto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.DescrizioneAltroImporto.zLunLabel = 80
        Me.DescrizioneAltroImporto.zMaiuscolo = False
        Me.DescrizioneAltroImporto.zMaxDecimali = -1
        Me.DescrizioneAltroImporto.zMaxLength = 50
        Me.DescrizioneAltroImporto.zMultiLine = False
        Me.DescrizioneAltroImporto.zNomeCampoField = Nothing
        Me.DescrizioneAltroImporto.zNumDecimali = 2
        Me.DescrizioneAltroImporto.zPriorita = 0
        Me.DescrizioneAltroImporto.zRsData = ""
        Me.DescrizioneAltroImporto.zTipo = GetType(String)
        Me.DescrizioneAltroImporto.zToolTipDescrizione = Nothing
        '
        'AltroImporto
        '
        Me.AltroImporto.BackColor = System.Drawing.Color.Transparent
        Me.AltroImporto.Location = New System.Drawing.Point(3, 34)
        Me.AltroImporto.Name = "AltroImporto"
        Me.AltroImporto.Size = New System.Drawing.Size(339, 23)
        Me.AltroImporto.TabIndex = 46
        Me.AltroImporto.Value = ""
        Me.AltroImporto.zAllineaDx = False
        Me.AltroImporto.zCaption = "Importo da sommare/ded da vers."
        Me.AltroImporto.zColoreBlu = False
        Me.AltroImporto.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AltroImporto.zLunLabel = 250
        Me.AltroImporto.zMaiuscolo = False
        Me.AltroImporto.zMaxDecimali = -1
        Me.AltroImporto.zMaxLength = 32767
        Me.AltroImporto.zMultiLine = False
        Me.AltroImporto.zNomeCampoField = Nothing
        Me.AltroImporto.zNumDecimali = 2
        Me.AltroImporto.zPriorita = 0
        Me.AltroImporto.zRsData = ""
        Me.AltroImporto.zTipo = GetType(Decimal)
        Me.AltroImporto.zToolTipDescrizione = Nothing
        '
        'GrigliaAltriImporti
        '
        Me.GrigliaAltriImporti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAltriImporti.Location = New System.Drawing.Point(14, 64)
        Me.GrigliaAltriImporti.Margin = New System.Windows.Forms.Padding(116, 48, 116, 48)
        Me.GrigliaAltriImporti.Name = "GrigliaAltriImporti"
        Me.GrigliaAltriImporti.Size = New System.Drawing.Size(551, 216)
        Me.GrigliaAltriImporti.TabIndex = 62
        Me.GrigliaAltriImporti.zAbilitaFiltra = False
        Me.GrigliaAltriImporti.zAdattaColonneAlTitolo = False
        Me.GrigliaAltriImporti.zAlternateColor = False
        Me.GrigliaAltriImporti.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaAltriImporti.zCaption = ""
        Me.GrigliaAltriImporti.zColoreLabel = System.Drawing.Color.Silver
        Me.GrigliaAltriImporti.zFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaAltriImporti.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaAltriImporti.zNomeCampoIngresso = Nothing
        Me.GrigliaAltriImporti.ZOrderBy = Nothing
        Me.GrigliaAltriImporti.zOrdineDescrescente = False
        Me.GrigliaAltriImporti.ZRecordSource = Nothing
        Me.GrigliaAltriImporti.zSpessoreBordo = 1
        Me.GrigliaAltriImporti.ZTabTemp = ""
        Me.GrigliaAltriImporti.zTred = False
        Me.GrigliaAltriImporti.zValoreIniziale = Nothing
        '
        'McHelp3
        '
        Me.McHelp3.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp3.Location = New System.Drawing.Point(14, 21)
        Me.McHelp3.Name = "McHelp3"
        Me.McHelp3.Size = New System.Drawing.Size(323, 40)
        Me.McHelp3.TabIndex = 80
        Me.McHelp3.TabStop = False
        Me.McHelp3.zCaption = "Clicca quì per istruzioni su Importi da sommare o dedurre dal versamento iva"
        Me.McHelp3.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp3.zFileDaAprire = "StRegistriIvaN-McHelp.html#Passo2"
        '
        'Avanti1
        '
        Me.Avanti1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Avanti1.ForeColor = System.Drawing.Color.Black
        Me.Avanti1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Avanti1.Location = New System.Drawing.Point(583, 405)
        Me.Avanti1.Name = "Avanti1"
        Me.Avanti1.Size = New System.Drawing.Size(104, 32)
        Me.Avanti1.TabIndex = 76
        Me.Avanti1.Text = "Avanti"
        Me.Avanti1.UseVisualStyleBackColor = True
        Me.Avanti1.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.Avanti1.zTred = False
        '
        'Indietro1
        '
        Me.Indietro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Indietro1.ForeColor = System.Drawing.Color.Black
        Me.Indietro1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Indietro1.Location = New System.Drawing.Point(467, 403)
        Me.Indietro1.Name = "Indietro1"
        Me.Indietro1.Size = New System.Drawing.Size(104, 34)
        Me.Indietro1.TabIndex = 77
        Me.Indietro1.Text = "Indietro"
        Me.Indietro1.UseVisualStyleBackColor = True
        Me.Indietro1.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.Indietro1.zTred = False
        '
        'WizardPage1
        '
        Me.WizardPage1.Controls.Add(Me.Frame1)
        Me.WizardPage1.Controls.Add(Me.Avanti0)
        Me.WizardPage1.Location = New System.Drawing.Point(2, 14)
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Size = New System.Drawing.Size(711, 451)
        Me.WizardPage1.Style = BrariZa.WizardPageStyle.Interior
        Me.WizardPage1.TabIndex = 14
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.DaPagLiq)
        Me.Frame1.Controls.Add(Me.FrameForzaturaProt)
        Me.Frame1.Controls.Add(Me.McHelp2)
        Me.Frame1.Controls.Add(Me.GrigliaRiva)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(38, 22)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(621, 373)
        Me.Frame1.TabIndex = 78
        Me.Frame1.zCaption = "Passo 1: controllare i numeri di protocollo dei vari registri"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'DaPagLiq
        '
        Me.DaPagLiq.BackColor = System.Drawing.Color.Transparent
        Me.DaPagLiq.Location = New System.Drawing.Point(387, 342)
        Me.DaPagLiq.Name = "DaPagLiq"
        Me.DaPagLiq.Size = New System.Drawing.Size(178, 23)
        Me.DaPagLiq.TabIndex = 78
        Me.DaPagLiq.Value = ""
        Me.DaPagLiq.zAllineaDx = False
        Me.DaPagLiq.zCaption = "N.prima pagina liquidazione"
        Me.DaPagLiq.zColoreBlu = False
        Me.DaPagLiq.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.DaPagLiq.zLunLabel = 140
        Me.DaPagLiq.zMaiuscolo = False
        Me.DaPagLiq.zMaxDecimali = -1
        Me.DaPagLiq.zMaxLength = 32767
        Me.DaPagLiq.zMultiLine = False
        Me.DaPagLiq.zNomeCampoField = Nothing
        Me.DaPagLiq.zNumDecimali = 2
        Me.DaPagLiq.zPriorita = 0
        Me.DaPagLiq.zRsData = ""
        Me.DaPagLiq.zTipo = GetType(Short)
        Me.DaPagLiq.zToolTipDescrizione = Nothing
        '
        'FrameForzaturaProt
        '
        Me.FrameForzaturaProt.Controls.Add(Me.Riva)
        Me.FrameForzaturaProt.Controls.Add(Me.IdReg)
        Me.FrameForzaturaProt.Controls.Add(Me.Label1)
        Me.FrameForzaturaProt.Controls.Add(Me.DaEst)
        Me.FrameForzaturaProt.Controls.Add(Me.AaEst)
        Me.FrameForzaturaProt.Controls.Add(Me.ConfermaDaNprotAaNprot)
        Me.FrameForzaturaProt.Controls.Add(Me.DaNprot)
        Me.FrameForzaturaProt.Controls.Add(Me.AaNprot)
        Me.FrameForzaturaProt.Enabled = False
        Me.FrameForzaturaProt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameForzaturaProt.Location = New System.Drawing.Point(38, 165)
        Me.FrameForzaturaProt.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameForzaturaProt.Name = "FrameForzaturaProt"
        Me.FrameForzaturaProt.Size = New System.Drawing.Size(493, 71)
        Me.FrameForzaturaProt.TabIndex = 61
        Me.FrameForzaturaProt.zCaption = ""
        Me.FrameForzaturaProt.zColore = System.Drawing.Color.Transparent
        Me.FrameForzaturaProt.zColoreLabel = System.Drawing.Color.Black
        Me.FrameForzaturaProt.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameForzaturaProt.zSpessoreBordo = 1
        Me.FrameForzaturaProt.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameForzaturaProt.zTred = False
        '
        'Riva
        '
        Me.Riva.BackColor = System.Drawing.Color.Transparent
        Me.Riva.Enabled = False
        Me.Riva.Location = New System.Drawing.Point(455, 7)
        Me.Riva.Margin = New System.Windows.Forms.Padding(4)
        Me.Riva.Name = "Riva"
        Me.Riva.Size = New System.Drawing.Size(19, 20)
        Me.Riva.TabIndex = 51
        Me.Riva.Value = ""
        Me.Riva.zAllineaDx = False
        Me.Riva.zCaption = "Riva"
        Me.Riva.zColoreBlu = False
        Me.Riva.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.Riva.zEsceAncheSeNonEsiste = False
        Me.Riva.zEventoBinocolo = False
        Me.Riva.zINIfile = ""
        Me.Riva.zLunCod = 20
        Me.Riva.zLunLabel = 0
        Me.Riva.zMaiuscolo = True
        Me.Riva.zMaxLength = 32767
        Me.Riva.zNomeCampoDescr = "Descrizione"
        Me.Riva.zNomeCampoDescr1 = ""
        Me.Riva.zNomeCampoField = ""
        Me.Riva.zNomeCampoIngresso = "Cod"
        Me.Riva.zObbligatorio = False
        Me.Riva.zOrderBy = "cod"
        Me.Riva.zOrdineDescrescente = False
        Me.Riva.zPriorita = 0
        Me.Riva.zRecordSource = "Select * from RegistriIva"
        Me.Riva.zRsData = ""
        Me.Riva.zSt = Nothing
        Me.Riva.zTipo = GetType(String)
        Me.Riva.zTitolo = ""
        Me.Riva.zToolTipDescrizione = Nothing
        Me.Riva.zTrePt = False
        '
        'IdReg
        '
        Me.IdReg.BackColor = System.Drawing.Color.Transparent
        Me.IdReg.Enabled = False
        Me.IdReg.Location = New System.Drawing.Point(401, 3)
        Me.IdReg.Name = "IdReg"
        Me.IdReg.Size = New System.Drawing.Size(47, 23)
        Me.IdReg.TabIndex = 50
        Me.IdReg.Value = ""
        Me.IdReg.zAllineaDx = False
        Me.IdReg.zCaption = "IdReg"
        Me.IdReg.zColoreBlu = False
        Me.IdReg.zDimensione = BrariZa.Varie.Dimensioni.Small
        Me.IdReg.zLunLabel = 0
        Me.IdReg.zMaiuscolo = False
        Me.IdReg.zMaxDecimali = -1
        Me.IdReg.zMaxLength = 32767
        Me.IdReg.zMultiLine = False
        Me.IdReg.zNomeCampoField = Nothing
        Me.IdReg.zNumDecimali = 2
        Me.IdReg.zPriorita = 0
        Me.IdReg.zRsData = ""
        Me.IdReg.zTipo = GetType(Short)
        Me.IdReg.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 17)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "forzatura protocolli da... a... del registro"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        '
        'DaEst
        '
        Me.DaEst.BackColor = System.Drawing.Color.Transparent
        Me.DaEst.Location = New System.Drawing.Point(113, 34)
        Me.DaEst.Name = "DaEst"
        Me.DaEst.Size = New System.Drawing.Size(37, 23)
        Me.DaEst.TabIndex = 45
        Me.DaEst.Value = ""
        Me.DaEst.zAllineaDx = False
        Me.DaEst.zCaption = "DaEst"
        Me.DaEst.zColoreBlu = False
        Me.DaEst.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.DaEst.zLunLabel = 0
        Me.DaEst.zMaiuscolo = True
        Me.DaEst.zMaxDecimali = -1
        Me.DaEst.zMaxLength = 3
        Me.DaEst.zMultiLine = False
        Me.DaEst.zNomeCampoField = Nothing
        Me.DaEst.zNumDecimali = 2
        Me.DaEst.zPriorita = 0
        Me.DaEst.zRsData = ""
        Me.DaEst.zTipo = GetType(String)
        Me.DaEst.zToolTipDescrizione = Nothing
        '
        'AaEst
        '
        Me.AaEst.BackColor = System.Drawing.Color.Transparent
        Me.AaEst.Location = New System.Drawing.Point(254, 34)
        Me.AaEst.Name = "AaEst"
        Me.AaEst.Size = New System.Drawing.Size(36, 23)
        Me.AaEst.TabIndex = 47
        Me.AaEst.Value = ""
        Me.AaEst.zAllineaDx = False
        Me.AaEst.zCaption = "AaEst"
        Me.AaEst.zColoreBlu = False
        Me.AaEst.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AaEst.zLunLabel = 0
        Me.AaEst.zMaiuscolo = True
        Me.AaEst.zMaxDecimali = -1
        Me.AaEst.zMaxLength = 3
        Me.AaEst.zMultiLine = False
        Me.AaEst.zNomeCampoField = Nothing
        Me.AaEst.zNumDecimali = 2
        Me.AaEst.zPriorita = 0
        Me.AaEst.zRsData = ""
        Me.AaEst.zTipo = GetType(String)
        Me.AaEst.zToolTipDescrizione = Nothing
        '
        'ConfermaDaNprotAaNprot
        '
        Me.ConfermaDaNprotAaNprot.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.ConfermaDaNprotAaNprot.ForeColor = System.Drawing.Color.Black
        Me.ConfermaDaNprotAaNprot.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ConfermaDaNprotAaNprot.Location = New System.Drawing.Point(296, 34)
        Me.ConfermaDaNprotAaNprot.Name = "ConfermaDaNprotAaNprot"
        Me.ConfermaDaNprotAaNprot.Size = New System.Drawing.Size(178, 23)
        Me.ConfermaDaNprotAaNprot.TabIndex = 48
        Me.ConfermaDaNprotAaNprot.Text = "conferma protocolli da... a..."
        Me.ConfermaDaNprotAaNprot.UseVisualStyleBackColor = True
        Me.ConfermaDaNprotAaNprot.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.ConfermaDaNprotAaNprot.zTred = False
        '
        'DaNprot
        '
        Me.DaNprot.BackColor = System.Drawing.Color.Transparent
        Me.DaNprot.Location = New System.Drawing.Point(4, 34)
        Me.DaNprot.Name = "DaNprot"
        Me.DaNprot.Size = New System.Drawing.Size(113, 23)
        Me.DaNprot.TabIndex = 44
        Me.DaNprot.Value = ""
        Me.DaNprot.zAllineaDx = False
        Me.DaNprot.zCaption = "da N."
        Me.DaNprot.zColoreBlu = False
        Me.DaNprot.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.DaNprot.zLunLabel = 45
        Me.DaNprot.zMaiuscolo = False
        Me.DaNprot.zMaxDecimali = -1
        Me.DaNprot.zMaxLength = 32767
        Me.DaNprot.zMultiLine = False
        Me.DaNprot.zNomeCampoField = Nothing
        Me.DaNprot.zNumDecimali = 2
        Me.DaNprot.zPriorita = 0
        Me.DaNprot.zRsData = ""
        Me.DaNprot.zTipo = GetType(Short)
        Me.DaNprot.zToolTipDescrizione = Nothing
        '
        'AaNprot
        '
        Me.AaNprot.BackColor = System.Drawing.Color.Transparent
        Me.AaNprot.Location = New System.Drawing.Point(156, 34)
        Me.AaNprot.Name = "AaNprot"
        Me.AaNprot.Size = New System.Drawing.Size(102, 23)
        Me.AaNprot.TabIndex = 46
        Me.AaNprot.Value = ""
        Me.AaNprot.zAllineaDx = False
        Me.AaNprot.zCaption = "a N."
        Me.AaNprot.zColoreBlu = False
        Me.AaNprot.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.AaNprot.zLunLabel = 35
        Me.AaNprot.zMaiuscolo = False
        Me.AaNprot.zMaxDecimali = -1
        Me.AaNprot.zMaxLength = 32767
        Me.AaNprot.zMultiLine = False
        Me.AaNprot.zNomeCampoField = Nothing
        Me.AaNprot.zNumDecimali = 2
        Me.AaNprot.zPriorita = 0
        Me.AaNprot.zRsData = ""
        Me.AaNprot.zTipo = GetType(Short)
        Me.AaNprot.zToolTipDescrizione = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(15, 25)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(281, 40)
        Me.McHelp2.TabIndex = 77
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni su 'controllare i numeri protocollo'"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.McHelp2.zFileDaAprire = "StRegistriIvaN-McHelp.html#Passo1"
        '
        'GrigliaRiva
        '
        Me.GrigliaRiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRiva.Location = New System.Drawing.Point(15, 74)
        Me.GrigliaRiva.Margin = New System.Windows.Forms.Padding(37, 21, 37, 21)
        Me.GrigliaRiva.Name = "GrigliaRiva"
        Me.GrigliaRiva.Size = New System.Drawing.Size(583, 262)
        Me.GrigliaRiva.TabIndex = 62
        Me.GrigliaRiva.zAbilitaFiltra = False
        Me.GrigliaRiva.zAdattaColonneAlTitolo = False
        Me.GrigliaRiva.zAlternateColor = False
        Me.GrigliaRiva.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRiva.zCaption = ""
        Me.GrigliaRiva.zColoreLabel = System.Drawing.Color.Silver
        Me.GrigliaRiva.zFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRiva.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaRiva.zNomeCampoIngresso = Nothing
        Me.GrigliaRiva.ZOrderBy = Nothing
        Me.GrigliaRiva.zOrdineDescrescente = False
        Me.GrigliaRiva.ZRecordSource = Nothing
        Me.GrigliaRiva.zSpessoreBordo = 1
        Me.GrigliaRiva.ZTabTemp = ""
        Me.GrigliaRiva.zTred = False
        Me.GrigliaRiva.zValoreIniziale = Nothing
        '
        'Avanti0
        '
        Me.Avanti0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Avanti0.ForeColor = System.Drawing.Color.Black
        Me.Avanti0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Avanti0.Location = New System.Drawing.Point(586, 402)
        Me.Avanti0.Name = "Avanti0"
        Me.Avanti0.Size = New System.Drawing.Size(104, 32)
        Me.Avanti0.TabIndex = 76
        Me.Avanti0.Text = "Avanti"
        Me.Avanti0.UseVisualStyleBackColor = True
        Me.Avanti0.zTipo = BrariZa.Bottone.TipiBottone.BackV
        Me.Avanti0.zTred = False
        '
        'StRegistriIvaN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 648)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RivaSingoli)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.FrameMeseTrim)
        Me.Controls.Add(Me.Wizard1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StRegistriIvaN"
        Me.Text = "Stampa registri iva e liquidazione periodica"
        Me.FrameMeseTrim.ResumeLayout(False)
        Me.Wizard1.ResumeLayout(False)
        Me.WizardPage3.ResumeLayout(False)
        Me.WizardPage3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.FrameNprimaPag.ResumeLayout(False)
        Me.FrameConti.ResumeLayout(False)
        Me.WizardPage2.ResumeLayout(False)
        Me.WizardPage2.PerformLayout()
        Me.FrameAltriImporti.ResumeLayout(False)
        Me.FrameForzImporti.ResumeLayout(False)
        Me.WizardPage1.ResumeLayout(False)
        Me.WizardPage1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.FrameForzaturaProt.ResumeLayout(False)
        Me.FrameForzaturaProt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
