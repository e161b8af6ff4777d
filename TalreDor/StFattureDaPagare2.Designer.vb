<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StFattureDaPagare2
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StFattureDaPagare2))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.AnchePagate = New BrariZa.iDatiText()
        Me.OptPerDataNome = New System.Windows.Forms.RadioButton()
        Me.OptPerNomeData = New System.Windows.Forms.RadioButton()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.SoloContoRiep = New BrariZa.Rt()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.pStampa1 = New BrariZa.Bottone(Me.components)
        Me.pVisualizzaSuGriglia1 = New BrariZa.Bottone(Me.components)
        Me.pStampa2 = New BrariZa.Bottone(Me.components)
        Me.pVisualizzaSuGriglia2 = New BrariZa.Bottone(Me.components)
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame2 = New BrariZa.Frame()
        Me.SaltoPag = New BrariZa.iDatiText()
        Me.RIvaX = New BrariZa.Rt()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(24, 271)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(242, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.AaData.zLunLabel = 180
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
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(24, 242)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(242, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.DaData.zLunLabel = 180
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        Me.DaData.zToolTipDescrizione = Nothing
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(24, 123)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(295, 25)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.CFP.zLunLabel = 180
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'AnchePagate
        '
        Me.AnchePagate.BackColor = System.Drawing.Color.Transparent
        Me.AnchePagate.Location = New System.Drawing.Point(24, 307)
        Me.AnchePagate.Name = "AnchePagate"
        Me.AnchePagate.Size = New System.Drawing.Size(215, 23)
        Me.AnchePagate.TabIndex = 58
        Me.AnchePagate.Value = ""
        Me.AnchePagate.zAllineaDx = False
        Me.AnchePagate.zCaption = "Anche fatture pagate"
        Me.AnchePagate.zColoreBlu = False
        Me.AnchePagate.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.AnchePagate.zLunLabel = 100
        Me.AnchePagate.zMaiuscolo = False
        Me.AnchePagate.zMaxDecimali = -1
        Me.AnchePagate.zMaxLength = 32767
        Me.AnchePagate.zMultiLine = False
        Me.AnchePagate.zNomeCampoField = Nothing
        Me.AnchePagate.zNumDecimali = 2
        Me.AnchePagate.zPriorita = 0
        Me.AnchePagate.zRsData = ""
        Me.AnchePagate.zTipo = GetType(Boolean)
        Me.AnchePagate.zToolTipDescrizione = Nothing
        '
        'OptPerDataNome
        '
        Me.OptPerDataNome.AutoSize = True
        Me.OptPerDataNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerDataNome.Location = New System.Drawing.Point(70, 30)
        Me.OptPerDataNome.Name = "OptPerDataNome"
        Me.OptPerDataNome.Size = New System.Drawing.Size(84, 17)
        Me.OptPerDataNome.TabIndex = 60
        Me.OptPerDataNome.Text = "data + nome"
        Me.OptPerDataNome.UseVisualStyleBackColor = True
        '
        'OptPerNomeData
        '
        Me.OptPerNomeData.AutoSize = True
        Me.OptPerNomeData.Checked = True
        Me.OptPerNomeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptPerNomeData.Location = New System.Drawing.Point(70, 14)
        Me.OptPerNomeData.Name = "OptPerNomeData"
        Me.OptPerNomeData.Size = New System.Drawing.Size(84, 17)
        Me.OptPerNomeData.TabIndex = 62
        Me.OptPerNomeData.TabStop = True
        Me.OptPerNomeData.Text = "nome + data"
        Me.OptPerNomeData.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(24, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(357, 40)
        Me.McHelp1.TabIndex = 64
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.McHelp1.zFileDaAprire = ""
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(157, 168)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 709
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'SoloContoRiep
        '
        Me.SoloContoRiep.BackColor = System.Drawing.Color.Transparent
        Me.SoloContoRiep.Location = New System.Drawing.Point(24, 212)
        Me.SoloContoRiep.Name = "SoloContoRiep"
        Me.SoloContoRiep.Size = New System.Drawing.Size(529, 20)
        Me.SoloContoRiep.TabIndex = 708
        Me.SoloContoRiep.Value = ""
        Me.SoloContoRiep.zAllineaDx = False
        Me.SoloContoRiep.zCaption = "SoloContoRiep"
        Me.SoloContoRiep.zColoreBlu = False
        Me.SoloContoRiep.zDimensione = BrariZa.Varie.Dimensioni.Min
        Me.SoloContoRiep.zEsceAncheSeNonEsiste = False
        Me.SoloContoRiep.zEventoBinocolo = False
        Me.SoloContoRiep.zINIfile = ""
        Me.SoloContoRiep.zLunCod = 80
        Me.SoloContoRiep.zLunLabel = 180
        Me.SoloContoRiep.zMaiuscolo = True
        Me.SoloContoRiep.zMaxLength = 32767
        Me.SoloContoRiep.zNomeCampoDescr = "Descrizione1"
        Me.SoloContoRiep.zNomeCampoDescr1 = ""
        Me.SoloContoRiep.zNomeCampoField = ""
        Me.SoloContoRiep.zNomeCampoIngresso = "cod"
        Me.SoloContoRiep.zObbligatorio = False
        Me.SoloContoRiep.zOrderBy = "cod"
        Me.SoloContoRiep.zOrdineDescrescente = False
        Me.SoloContoRiep.zPriorita = 1
        Me.SoloContoRiep.zRecordSource = "select * from zconti where CFP='P'"
        Me.SoloContoRiep.zRsData = "TaInte"
        Me.SoloContoRiep.zSt = Nothing
        Me.SoloContoRiep.zTipo = GetType(String)
        Me.SoloContoRiep.zTitolo = "Ricerca piano dei conti"
        Me.SoloContoRiep.zToolTipDescrizione = Nothing
        Me.SoloContoRiep.zTrePt = False
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(24, 183)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 707
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.AaConto.zEsceAncheSeNonEsiste = False
        Me.AaConto.zEventoBinocolo = False
        Me.AaConto.zINIfile = ""
        Me.AaConto.zLunCod = 90
        Me.AaConto.zLunLabel = 180
        Me.AaConto.zMaiuscolo = True
        Me.AaConto.zMaxLength = 32767
        Me.AaConto.zNomeCampoDescr = "Descrizione1"
        Me.AaConto.zNomeCampoDescr1 = ""
        Me.AaConto.zNomeCampoField = "conto"
        Me.AaConto.zNomeCampoIngresso = "cod"
        Me.AaConto.zObbligatorio = False
        Me.AaConto.zOrderBy = "cod"
        Me.AaConto.zOrdineDescrescente = False
        Me.AaConto.zPriorita = 0
        Me.AaConto.zRecordSource = ""
        Me.AaConto.zRsData = ""
        Me.AaConto.zSt = Nothing
        Me.AaConto.zTipo = GetType(String)
        Me.AaConto.zTitolo = "Inrerrogazione conti"
        Me.AaConto.zToolTipDescrizione = Nothing
        Me.AaConto.zTrePt = False
        '
        'DaConto
        '
        Me.DaConto.BackColor = System.Drawing.Color.Transparent
        Me.DaConto.Location = New System.Drawing.Point(24, 154)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 706
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.DaConto.zEsceAncheSeNonEsiste = False
        Me.DaConto.zEventoBinocolo = False
        Me.DaConto.zINIfile = ""
        Me.DaConto.zLunCod = 90
        Me.DaConto.zLunLabel = 180
        Me.DaConto.zMaiuscolo = True
        Me.DaConto.zMaxLength = 32767
        Me.DaConto.zNomeCampoDescr = "Descrizione1"
        Me.DaConto.zNomeCampoDescr1 = ""
        Me.DaConto.zNomeCampoField = "conto"
        Me.DaConto.zNomeCampoIngresso = "cod"
        Me.DaConto.zObbligatorio = False
        Me.DaConto.zOrderBy = "cod"
        Me.DaConto.zOrdineDescrescente = False
        Me.DaConto.zPriorita = 0
        Me.DaConto.zRecordSource = ""
        Me.DaConto.zRsData = ""
        Me.DaConto.zSt = Nothing
        Me.DaConto.zTipo = GetType(String)
        Me.DaConto.zTitolo = "Inrerrogazione conti"
        Me.DaConto.zToolTipDescrizione = Nothing
        Me.DaConto.zTrePt = False
        '
        'pStampa1
        '
        Me.pStampa1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampa1.ForeColor = System.Drawing.Color.Blue
        Me.pStampa1.Image = CType(resources.GetObject("pStampa1.Image"), System.Drawing.Image)
        Me.pStampa1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampa1.Location = New System.Drawing.Point(163, 55)
        Me.pStampa1.Name = "pStampa1"
        Me.pStampa1.Size = New System.Drawing.Size(96, 33)
        Me.pStampa1.TabIndex = 711
        Me.pStampa1.Text = "Stampa"
        Me.pStampa1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampa1.UseVisualStyleBackColor = True
        Me.pStampa1.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampa1.zTred = False
        '
        'pVisualizzaSuGriglia1
        '
        Me.pVisualizzaSuGriglia1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia1.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia1.Image = CType(resources.GetObject("pVisualizzaSuGriglia1.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia1.Location = New System.Drawing.Point(18, 53)
        Me.pVisualizzaSuGriglia1.Name = "pVisualizzaSuGriglia1"
        Me.pVisualizzaSuGriglia1.Size = New System.Drawing.Size(126, 35)
        Me.pVisualizzaSuGriglia1.TabIndex = 710
        Me.pVisualizzaSuGriglia1.Text = "Visualizza"
        Me.pVisualizzaSuGriglia1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia1.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia1.zTipo = BrariZa.Bottone.TipiBottone.VisualizzaSuGriglia
        Me.pVisualizzaSuGriglia1.zTred = False
        '
        'pStampa2
        '
        Me.pStampa2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pStampa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pStampa2.ForeColor = System.Drawing.Color.Blue
        Me.pStampa2.Image = CType(resources.GetObject("pStampa2.Image"), System.Drawing.Image)
        Me.pStampa2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pStampa2.Location = New System.Drawing.Point(165, 53)
        Me.pStampa2.Name = "pStampa2"
        Me.pStampa2.Size = New System.Drawing.Size(96, 34)
        Me.pStampa2.TabIndex = 713
        Me.pStampa2.Text = "Stampa"
        Me.pStampa2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pStampa2.UseVisualStyleBackColor = True
        Me.pStampa2.zTipo = BrariZa.Bottone.TipiBottone.Stampa
        Me.pStampa2.zTred = False
        '
        'pVisualizzaSuGriglia2
        '
        Me.pVisualizzaSuGriglia2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGriglia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGriglia2.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGriglia2.Image = CType(resources.GetObject("pVisualizzaSuGriglia2.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGriglia2.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGriglia2.Location = New System.Drawing.Point(18, 52)
        Me.pVisualizzaSuGriglia2.Name = "pVisualizzaSuGriglia2"
        Me.pVisualizzaSuGriglia2.Size = New System.Drawing.Size(130, 35)
        Me.pVisualizzaSuGriglia2.TabIndex = 712
        Me.pVisualizzaSuGriglia2.Text = "Visualizza"
        Me.pVisualizzaSuGriglia2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGriglia2.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGriglia2.zTipo = BrariZa.Bottone.TipiBottone.VisualizzaSuGriglia
        Me.pVisualizzaSuGriglia2.zTred = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.pVisualizzaSuGriglia2)
        Me.Frame1.Controls.Add(Me.pStampa2)
        Me.Frame1.Controls.Add(Me.OptPerDataNome)
        Me.Frame1.Controls.Add(Me.OptPerNomeData)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(24, 337)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(286, 102)
        Me.Frame1.TabIndex = 714
        Me.Frame1.zCaption = "fatture ordinate per:"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Black
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.pStampa1)
        Me.Frame2.Controls.Add(Me.SaltoPag)
        Me.Frame2.Controls.Add(Me.pVisualizzaSuGriglia1)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(327, 337)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(276, 102)
        Me.Frame2.TabIndex = 715
        Me.Frame2.zCaption = "Scheda fatture per cliente/fornitore"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'SaltoPag
        '
        Me.SaltoPag.BackColor = System.Drawing.Color.Transparent
        Me.SaltoPag.Location = New System.Drawing.Point(155, 38)
        Me.SaltoPag.Name = "SaltoPag"
        Me.SaltoPag.Size = New System.Drawing.Size(121, 20)
        Me.SaltoPag.TabIndex = 712
        Me.SaltoPag.Value = ""
        Me.SaltoPag.zAllineaDx = False
        Me.SaltoPag.zCaption = "un conto per pagina"
        Me.SaltoPag.zColoreBlu = False
        Me.SaltoPag.zDimensione = BrariZa.Varie.Dimensioni.Min
        Me.SaltoPag.zLunLabel = 100
        Me.SaltoPag.zMaiuscolo = False
        Me.SaltoPag.zMaxDecimali = -1
        Me.SaltoPag.zMaxLength = 32767
        Me.SaltoPag.zMultiLine = False
        Me.SaltoPag.zNomeCampoField = Nothing
        Me.SaltoPag.zNumDecimali = 2
        Me.SaltoPag.zPriorita = 0
        Me.SaltoPag.zRsData = ""
        Me.SaltoPag.zTipo = GetType(Boolean)
        Me.SaltoPag.zToolTipDescrizione = Nothing
        '
        'RIvaX
        '
        Me.RIvaX.BackColor = System.Drawing.Color.Transparent
        Me.RIvaX.Location = New System.Drawing.Point(24, 97)
        Me.RIvaX.Margin = New System.Windows.Forms.Padding(4)
        Me.RIvaX.Name = "RIvaX"
        Me.RIvaX.Size = New System.Drawing.Size(518, 23)
        Me.RIvaX.TabIndex = 716
        Me.RIvaX.Value = ""
        Me.RIvaX.zAllineaDx = False
        Me.RIvaX.zCaption = "Registro iva"
        Me.RIvaX.zColoreBlu = False
        Me.RIvaX.zDimensione = BrariZa.Varie.Dimensioni.Nor
        Me.RIvaX.zEsceAncheSeNonEsiste = False
        Me.RIvaX.zEventoBinocolo = False
        Me.RIvaX.zINIfile = ""
        Me.RIvaX.zLunCod = 40
        Me.RIvaX.zLunLabel = 180
        Me.RIvaX.zMaiuscolo = True
        Me.RIvaX.zMaxLength = 32767
        Me.RIvaX.zNomeCampoDescr = "Descrizione"
        Me.RIvaX.zNomeCampoDescr1 = ""
        Me.RIvaX.zNomeCampoField = ""
        Me.RIvaX.zNomeCampoIngresso = "Cod"
        Me.RIvaX.zObbligatorio = False
        Me.RIvaX.zOrderBy = "cod"
        Me.RIvaX.zOrdineDescrescente = False
        Me.RIvaX.zPriorita = 0
        Me.RIvaX.zRecordSource = "Select * from zRegistriIva"
        Me.RIvaX.zRsData = ""
        Me.RIvaX.zSt = Nothing
        Me.RIvaX.zTipo = GetType(String)
        Me.RIvaX.zTitolo = "Ricerca registri iva"
        Me.RIvaX.zToolTipDescrizione = Nothing
        Me.RIvaX.zTrePt = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(21, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(602, 23)
        Me.Label4.TabIndex = 717
        Me.Label4.Text = "Questa funzione prende in considerazione solo le fatture che NON hanno generato l" & _
    "e scadenze"
        '
        'StFattureDaPagare2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 468)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.RIvaX)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.SoloContoRiep)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AnchePagate)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StFattureDaPagare2"
        Me.Text = "Situazione fatture da pagare"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents AnchePagate As BrariZa.iDatiText
    Friend WithEvents OptPerDataNome As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerNomeData As System.Windows.Forms.RadioButton
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents SoloContoRiep As BrariZa.Rt
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents pStampa1 As BrariZa.Bottone
    Friend WithEvents pVisualizzaSuGriglia1 As BrariZa.Bottone
    Friend WithEvents pStampa2 As BrariZa.Bottone
    Friend WithEvents pVisualizzaSuGriglia2 As BrariZa.Bottone
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SaltoPag As BrariZa.iDatiText
End Class
