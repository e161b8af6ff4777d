<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MovimentiPerCommessa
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MovimentiPerCommessa))
        Me.SoloTipoDocX = New BrariZa.Rt()
        Me.AaData = New BrariZa.iDatiText()
        Me.pConfermaMag = New BrariZa.Bottone(Me.components)
        Me.DaData = New BrariZa.iDatiText()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.AaProdotto = New BrariZa.Rt()
        Me.DaProdotto = New BrariZa.Rt()
        Me.SoloConto = New BrariZa.Rt()
        Me.pTuttiCdC = New System.Windows.Forms.Button()
        Me.AaCdC = New BrariZa.Rt()
        Me.DaCdC = New BrariZa.Rt()
        Me.CFP = New BrariZa.RtCombo()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Frame2 = New BrariZa.Frame()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1 = New BrariZa.Frame()
        Me.OptSoloAvere = New System.Windows.Forms.RadioButton()
        Me.OptSoloDare = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OptTutti = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pConfermaCont = New BrariZa.Bottone(Me.components)
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SoloTipoDocX
        '
        Me.SoloTipoDocX.BackColor = System.Drawing.Color.Transparent
        Me.SoloTipoDocX.Location = New System.Drawing.Point(17, 37)
        Me.SoloTipoDocX.Margin = New System.Windows.Forms.Padding(4)
        Me.SoloTipoDocX.Name = "SoloTipoDocX"
        Me.SoloTipoDocX.Size = New System.Drawing.Size(351, 23)
        Me.SoloTipoDocX.TabIndex = 738
        Me.SoloTipoDocX.Value = ""
        Me.SoloTipoDocX.zAllineaDx = False
        Me.SoloTipoDocX.zCaption = "Solo tipo documento"
        Me.SoloTipoDocX.zColoreBlu = False
        Me.SoloTipoDocX.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.SoloTipoDocX.zEsceAncheSeNonEsiste = False
        Me.SoloTipoDocX.zEventoBinocolo = False
        Me.SoloTipoDocX.zINIfile = ""
        Me.SoloTipoDocX.zLunCod = 40
        Me.SoloTipoDocX.zLunLabel = 110
        Me.SoloTipoDocX.zMaiuscolo = True
        Me.SoloTipoDocX.zMaxLength = 32767
        Me.SoloTipoDocX.zNomeCampoDescr = "Descrizione"
        Me.SoloTipoDocX.zNomeCampoDescr1 = ""
        Me.SoloTipoDocX.zNomeCampoField = ""
        Me.SoloTipoDocX.zNomeCampoIngresso = "Cod"
        Me.SoloTipoDocX.zObbligatorio = False
        Me.SoloTipoDocX.zOrderBy = "cod"
        Me.SoloTipoDocX.zOrdineDescrescente = False
        Me.SoloTipoDocX.zPriorita = 0
        Me.SoloTipoDocX.zRecordSource = "Select * from zTipiFatture"
        Me.SoloTipoDocX.zRsData = ""
        Me.SoloTipoDocX.zSt = Nothing
        Me.SoloTipoDocX.zTipo = GetType(String)
        Me.SoloTipoDocX.zTitolo = "Ricerca Tipi doc."
        Me.SoloTipoDocX.zTrePt = False
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(337, 167)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(75, 24)
        Me.AaData.TabIndex = 728
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "al "
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaData.zLunLabel = 20
        Me.AaData.zMaiuscolo = False
        Me.AaData.zMaxDecimali = -1
        Me.AaData.zMaxLength = 32767
        Me.AaData.zMultiLine = False
        Me.AaData.zNomeCampoField = "Dt"
        Me.AaData.zNumDecimali = 0
        Me.AaData.zPriorita = 0
        Me.AaData.zRsData = ""
        Me.AaData.zTipo = GetType(Date)
        '
        'pConfermaMag
        '
        Me.pConfermaMag.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaMag.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaMag.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaMag.Image = CType(resources.GetObject("pConfermaMag.Image"), System.Drawing.Image)
        Me.pConfermaMag.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConfermaMag.Location = New System.Drawing.Point(138, 128)
        Me.pConfermaMag.Name = "pConfermaMag"
        Me.pConfermaMag.Size = New System.Drawing.Size(131, 33)
        Me.pConfermaMag.TabIndex = 733
        Me.pConfermaMag.Text = "Conferma"
        Me.pConfermaMag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaMag.UseVisualStyleBackColor = True
        Me.pConfermaMag.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.pConfermaMag.zTred = False
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(95, 167)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(234, 24)
        Me.DaData.TabIndex = 727
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Operazioni registrate dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaData.zLunLabel = 170
        Me.DaData.zMaiuscolo = False
        Me.DaData.zMaxDecimali = -1
        Me.DaData.zMaxLength = 32767
        Me.DaData.zMultiLine = False
        Me.DaData.zNomeCampoField = "Dt"
        Me.DaData.zNumDecimali = 0
        Me.DaData.zPriorita = 0
        Me.DaData.zRsData = ""
        Me.DaData.zTipo = GetType(Date)
        '
        'pTutti
        '
        Me.pTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pTutti.Location = New System.Drawing.Point(91, 82)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(29, 20)
        Me.pTutti.TabIndex = 732
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(8, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(385, 40)
        Me.McHelp1.TabIndex = 731
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "Commesse-McHelp.html"
        '
        'AaProdotto
        '
        Me.AaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.AaProdotto.Location = New System.Drawing.Point(16, 90)
        Me.AaProdotto.Name = "AaProdotto"
        Me.AaProdotto.Size = New System.Drawing.Size(357, 24)
        Me.AaProdotto.TabIndex = 730
        Me.AaProdotto.Value = ""
        Me.AaProdotto.zAllineaDx = False
        Me.AaProdotto.zCaption = "A codice"
        Me.AaProdotto.zColoreBlu = False
        Me.AaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AaProdotto.zEsceAncheSeNonEsiste = False
        Me.AaProdotto.zEventoBinocolo = False
        Me.AaProdotto.zINIfile = ""
        Me.AaProdotto.zLunCod = 80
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
        Me.AaProdotto.zTrePt = False
        '
        'DaProdotto
        '
        Me.DaProdotto.BackColor = System.Drawing.Color.Transparent
        Me.DaProdotto.Location = New System.Drawing.Point(16, 67)
        Me.DaProdotto.Name = "DaProdotto"
        Me.DaProdotto.Size = New System.Drawing.Size(356, 24)
        Me.DaProdotto.TabIndex = 729
        Me.DaProdotto.Value = ""
        Me.DaProdotto.zAllineaDx = False
        Me.DaProdotto.zCaption = "Da codice "
        Me.DaProdotto.zColoreBlu = False
        Me.DaProdotto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.DaProdotto.zEsceAncheSeNonEsiste = False
        Me.DaProdotto.zEventoBinocolo = False
        Me.DaProdotto.zINIfile = ""
        Me.DaProdotto.zLunCod = 80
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
        Me.DaProdotto.zTrePt = False
        '
        'SoloConto
        '
        Me.SoloConto.BackColor = System.Drawing.Color.Transparent
        Me.SoloConto.Location = New System.Drawing.Point(233, 80)
        Me.SoloConto.Name = "SoloConto"
        Me.SoloConto.Size = New System.Drawing.Size(478, 23)
        Me.SoloConto.TabIndex = 743
        Me.SoloConto.Value = ""
        Me.SoloConto.zAllineaDx = False
        Me.SoloConto.zCaption = "SoloConto"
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
        Me.SoloConto.zTrePt = False
        '
        'pTuttiCdC
        '
        Me.pTuttiCdC.Location = New System.Drawing.Point(185, 123)
        Me.pTuttiCdC.Name = "pTuttiCdC"
        Me.pTuttiCdC.Size = New System.Drawing.Size(39, 20)
        Me.pTuttiCdC.TabIndex = 745
        Me.pTuttiCdC.Text = "tutti"
        Me.pTuttiCdC.UseVisualStyleBackColor = True
        '
        'AaCdC
        '
        Me.AaCdC.BackColor = System.Drawing.Color.Transparent
        Me.AaCdC.Location = New System.Drawing.Point(93, 138)
        Me.AaCdC.Name = "AaCdC"
        Me.AaCdC.Size = New System.Drawing.Size(618, 23)
        Me.AaCdC.TabIndex = 747
        Me.AaCdC.Value = ""
        Me.AaCdC.zAllineaDx = False
        Me.AaCdC.zCaption = "A CdC"
        Me.AaCdC.zColoreBlu = False
        Me.AaCdC.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaCdC.zEsceAncheSeNonEsiste = False
        Me.AaCdC.zEventoBinocolo = False
        Me.AaCdC.zINIfile = ""
        Me.AaCdC.zLunCod = 90
        Me.AaCdC.zLunLabel = 140
        Me.AaCdC.zMaiuscolo = True
        Me.AaCdC.zMaxLength = 32767
        Me.AaCdC.zNomeCampoDescr = "Descrizione"
        Me.AaCdC.zNomeCampoDescr1 = ""
        Me.AaCdC.zNomeCampoField = "cod"
        Me.AaCdC.zNomeCampoIngresso = "cod"
        Me.AaCdC.zObbligatorio = False
        Me.AaCdC.zOrderBy = "cod"
        Me.AaCdC.zOrdineDescrescente = False
        Me.AaCdC.zPriorita = 0
        Me.AaCdC.zRecordSource = "select * from zCdC"
        Me.AaCdC.zRsData = ""
        Me.AaCdC.zSt = Nothing
        Me.AaCdC.zTipo = GetType(String)
        Me.AaCdC.zTitolo = "Inrerrogazione conti"
        Me.AaCdC.zTrePt = False
        '
        'DaCdC
        '
        Me.DaCdC.BackColor = System.Drawing.Color.Transparent
        Me.DaCdC.Location = New System.Drawing.Point(93, 109)
        Me.DaCdC.Name = "DaCdC"
        Me.DaCdC.Size = New System.Drawing.Size(619, 23)
        Me.DaCdC.TabIndex = 746
        Me.DaCdC.Value = ""
        Me.DaCdC.zAllineaDx = False
        Me.DaCdC.zCaption = "Da CdC"
        Me.DaCdC.zColoreBlu = False
        Me.DaCdC.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaCdC.zEsceAncheSeNonEsiste = False
        Me.DaCdC.zEventoBinocolo = False
        Me.DaCdC.zINIfile = ""
        Me.DaCdC.zLunCod = 90
        Me.DaCdC.zLunLabel = 140
        Me.DaCdC.zMaiuscolo = True
        Me.DaCdC.zMaxLength = 32767
        Me.DaCdC.zNomeCampoDescr = "Descrizione"
        Me.DaCdC.zNomeCampoDescr1 = ""
        Me.DaCdC.zNomeCampoField = "Cod"
        Me.DaCdC.zNomeCampoIngresso = "cod"
        Me.DaCdC.zObbligatorio = False
        Me.DaCdC.zOrderBy = "cod"
        Me.DaCdC.zOrdineDescrescente = False
        Me.DaCdC.zPriorita = 0
        Me.DaCdC.zRecordSource = "select * from zCdC"
        Me.DaCdC.zRsData = ""
        Me.DaCdC.zSt = Nothing
        Me.DaCdC.zTipo = GetType(String)
        Me.DaCdC.zTitolo = "Inrerrogazione conti"
        Me.DaCdC.zTrePt = False
        '
        'CFP
        '
        Me.CFP.BackColor = System.Drawing.Color.Transparent
        Me.CFP.Location = New System.Drawing.Point(127, 80)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(97, 26)
        Me.CFP.TabIndex = 748
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Cliente"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.CFP.zLunLabel = 73
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 5
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = "TaInte"
        Me.CFP.zT1Invisible = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(92, 83)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 18)
        Me.Label23.TabIndex = 749
        Me.Label23.Text = "Solo "
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.pTutti)
        Me.Frame2.Controls.Add(Me.SoloTipoDocX)
        Me.Frame2.Controls.Add(Me.DaProdotto)
        Me.Frame2.Controls.Add(Me.AaProdotto)
        Me.Frame2.Controls.Add(Me.pConfermaMag)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(60, 214)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(380, 178)
        Me.Frame2.TabIndex = 750
        Me.Frame2.zCaption = ""
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Black
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(371, 23)
        Me.Label1.TabIndex = 750
        Me.Label1.Text = "Operazioni registrate con 'fatture/ddt/magazzino/ordini'"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.OptSoloAvere)
        Me.Frame1.Controls.Add(Me.OptSoloDare)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.OptTutti)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.pConfermaCont)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(463, 214)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(307, 178)
        Me.Frame1.TabIndex = 751
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Black
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'OptSoloAvere
        '
        Me.OptSoloAvere.AutoSize = True
        Me.OptSoloAvere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloAvere.Location = New System.Drawing.Point(171, 41)
        Me.OptSoloAvere.Name = "OptSoloAvere"
        Me.OptSoloAvere.Size = New System.Drawing.Size(53, 17)
        Me.OptSoloAvere.TabIndex = 755
        Me.OptSoloAvere.Text = "Avere"
        Me.OptSoloAvere.UseVisualStyleBackColor = True
        '
        'OptSoloDare
        '
        Me.OptSoloDare.AutoSize = True
        Me.OptSoloDare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSoloDare.Location = New System.Drawing.Point(117, 41)
        Me.OptSoloDare.Name = "OptSoloDare"
        Me.OptSoloDare.Size = New System.Drawing.Size(48, 17)
        Me.OptSoloDare.TabIndex = 754
        Me.OptSoloDare.Text = "Dare"
        Me.OptSoloDare.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 19)
        Me.Label3.TabIndex = 757
        Me.Label3.Text = "Solo operazioni in "
        '
        'OptTutti
        '
        Me.OptTutti.AutoSize = True
        Me.OptTutti.Checked = True
        Me.OptTutti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptTutti.Location = New System.Drawing.Point(224, 41)
        Me.OptTutti.Name = "OptTutti"
        Me.OptTutti.Size = New System.Drawing.Size(50, 17)
        Me.OptTutti.TabIndex = 756
        Me.OptTutti.TabStop = True
        Me.OptTutti.Text = "Tutte"
        Me.OptTutti.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 25)
        Me.Label2.TabIndex = 751
        Me.Label2.Text = "Operazioni registrate in contabilità"
        '
        'pConfermaCont
        '
        Me.pConfermaCont.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaCont.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaCont.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaCont.Image = CType(resources.GetObject("pConfermaCont.Image"), System.Drawing.Image)
        Me.pConfermaCont.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pConfermaCont.Location = New System.Drawing.Point(108, 128)
        Me.pConfermaCont.Name = "pConfermaCont"
        Me.pConfermaCont.Size = New System.Drawing.Size(131, 33)
        Me.pConfermaCont.TabIndex = 733
        Me.pConfermaCont.Text = "Conferma"
        Me.pConfermaCont.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaCont.UseVisualStyleBackColor = True
        Me.pConfermaCont.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.pConfermaCont.zTred = False
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(410, 12)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(424, 57)
        Me.InfoLicN1.TabIndex = 752
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MovimentiPerCommessa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(846, 403)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.pTuttiCdC)
        Me.Controls.Add(Me.AaCdC)
        Me.Controls.Add(Me.DaCdC)
        Me.Controls.Add(Me.SoloConto)
        Me.Controls.Add(Me.McHelp1)
        Me.Name = "MovimentiPerCommessa"
        Me.Text = "Contabilità analitica: report costi e ricavi per centro di costo, commessa, can" & _
    "tiere, reparto,..."
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SoloTipoDocX As BrariZa.Rt
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents pConfermaMag As BrariZa.Bottone
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents AaProdotto As BrariZa.Rt
    Friend WithEvents DaProdotto As BrariZa.Rt
    Friend WithEvents SoloConto As BrariZa.Rt
    Friend WithEvents pTuttiCdC As System.Windows.Forms.Button
    Friend WithEvents AaCdC As BrariZa.Rt
    Friend WithEvents DaCdC As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pConfermaCont As BrariZa.Bottone
    Friend WithEvents OptSoloAvere As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloDare As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OptTutti As System.Windows.Forms.RadioButton
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
End Class
