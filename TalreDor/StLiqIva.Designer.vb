<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StLiqIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StLiqIva))
        Me.pDichiarazioneIVA = New System.Windows.Forms.Button()
        Me.AncheLiquidazioniPeriodiche = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.PRiepilogoLiquidazioniIva = New BrariZa.Bottone(Me.components)
        Me.AnnoX = New BrariZa.Rt()
        Me.OptSoloRighi = New System.Windows.Forms.RadioButton()
        Me.OptDettaglioCodiciIva = New System.Windows.Forms.RadioButton()
        Me.OptDettaglioFatture = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New BrariZa.Frame()
        Me.Frame2 = New BrariZa.Frame()
        Me.Frame3 = New BrariZa.Frame()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CkSoloMovimentati = New System.Windows.Forms.CheckBox()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.pElencoFatturePerCodiceIva = New System.Windows.Forms.Button()
        Me.Frame4 = New BrariZa.Frame()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'pDichiarazioneIVA
        '
        Me.pDichiarazioneIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDichiarazioneIVA.ForeColor = System.Drawing.Color.Blue
        Me.pDichiarazioneIVA.Location = New System.Drawing.Point(13, 187)
        Me.pDichiarazioneIVA.Name = "pDichiarazioneIVA"
        Me.pDichiarazioneIVA.Size = New System.Drawing.Size(313, 32)
        Me.pDichiarazioneIVA.TabIndex = 529
        Me.pDichiarazioneIVA.Text = "Elaborazione dati per dichiarazione iva"
        Me.pDichiarazioneIVA.UseVisualStyleBackColor = True
        '
        'AncheLiquidazioniPeriodiche
        '
        Me.AncheLiquidazioniPeriodiche.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AncheLiquidazioniPeriodiche.BackColor = System.Drawing.Color.Transparent
        Me.AncheLiquidazioniPeriodiche.Location = New System.Drawing.Point(25, 112)
        Me.AncheLiquidazioniPeriodiche.Name = "AncheLiquidazioniPeriodiche"
        Me.AncheLiquidazioniPeriodiche.Size = New System.Drawing.Size(266, 23)
        Me.AncheLiquidazioniPeriodiche.TabIndex = 528
        Me.AncheLiquidazioniPeriodiche.Value = ""
        Me.AncheLiquidazioniPeriodiche.zAllineaDx = False
        Me.AncheLiquidazioniPeriodiche.zCaption = "Stampo anche riepilogo liquidazioni periodiche"
        Me.AncheLiquidazioniPeriodiche.zColoreBlu = False
        Me.AncheLiquidazioniPeriodiche.zDimensione = CType(1, BrariZa.Varie.Dimensioni)
        Me.AncheLiquidazioniPeriodiche.zLunLabel = 320
        Me.AncheLiquidazioniPeriodiche.zMaiuscolo = False
        Me.AncheLiquidazioniPeriodiche.zMaxDecimali = -1
        Me.AncheLiquidazioniPeriodiche.zMaxLength = 32767
        Me.AncheLiquidazioniPeriodiche.zMultiLine = False
        Me.AncheLiquidazioniPeriodiche.zNomeCampoField = ""
        Me.AncheLiquidazioniPeriodiche.zNumDecimali = 2
        Me.AncheLiquidazioniPeriodiche.zPriorita = 0
        Me.AncheLiquidazioniPeriodiche.zRsData = ""
        Me.AncheLiquidazioniPeriodiche.zTipo = GetType(Boolean)
        Me.AncheLiquidazioniPeriodiche.zToolTipDescrizione = Nothing
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(22, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(637, 115)
        Me.Label1.TabIndex = 527
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.zDimensione = CType(6, BrariZa.Varie.Dimensioni)
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(23, 11)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(370, 40)
        Me.McHelp1.TabIndex = 65
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = ""
        Me.McHelp1.zDimensione = CType(2, BrariZa.Varie.Dimensioni)
        Me.McHelp1.zFileDaAprire = ""
        '
        'PRiepilogoLiquidazioniIva
        '
        Me.PRiepilogoLiquidazioniIva.AutoSize = True
        Me.PRiepilogoLiquidazioniIva.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PRiepilogoLiquidazioniIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PRiepilogoLiquidazioniIva.ForeColor = System.Drawing.Color.Blue
        Me.PRiepilogoLiquidazioniIva.Image = CType(resources.GetObject("PRiepilogoLiquidazioniIva.Image"), System.Drawing.Image)
        Me.PRiepilogoLiquidazioniIva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PRiepilogoLiquidazioniIva.Location = New System.Drawing.Point(25, 138)
        Me.PRiepilogoLiquidazioniIva.Name = "PRiepilogoLiquidazioniIva"
        Me.PRiepilogoLiquidazioniIva.Size = New System.Drawing.Size(199, 33)
        Me.PRiepilogoLiquidazioniIva.TabIndex = 63
        Me.PRiepilogoLiquidazioniIva.Text = "Riepilogo iva annuale"
        Me.PRiepilogoLiquidazioniIva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PRiepilogoLiquidazioniIva.UseVisualStyleBackColor = True
        Me.PRiepilogoLiquidazioniIva.zTipo = CType(11, BrariZa.Bottone.TipiBottone)
        Me.PRiepilogoLiquidazioniIva.zTred = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(275, 39)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(136, 24)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = CType(4, BrariZa.Varie.Dimensioni)
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 60
        Me.AnnoX.zLunLabel = 50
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
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'OptSoloRighi
        '
        Me.OptSoloRighi.AutoSize = True
        Me.OptSoloRighi.Checked = True
        Me.OptSoloRighi.Location = New System.Drawing.Point(23, 124)
        Me.OptSoloRighi.Name = "OptSoloRighi"
        Me.OptSoloRighi.Size = New System.Drawing.Size(146, 20)
        Me.OptSoloRighi.TabIndex = 531
        Me.OptSoloRighi.TabStop = True
        Me.OptSoloRighi.Text = "Importi totali per rigo"
        Me.OptSoloRighi.UseVisualStyleBackColor = True
        '
        'OptDettaglioCodiciIva
        '
        Me.OptDettaglioCodiciIva.AutoSize = True
        Me.OptDettaglioCodiciIva.Location = New System.Drawing.Point(23, 142)
        Me.OptDettaglioCodiciIva.Name = "OptDettaglioCodiciIva"
        Me.OptDettaglioCodiciIva.Size = New System.Drawing.Size(168, 20)
        Me.OptDettaglioCodiciIva.TabIndex = 532
        Me.OptDettaglioCodiciIva.Text = "Dettaglio per codice iva"
        Me.OptDettaglioCodiciIva.UseVisualStyleBackColor = True
        '
        'OptDettaglioFatture
        '
        Me.OptDettaglioFatture.AutoSize = True
        Me.OptDettaglioFatture.Location = New System.Drawing.Point(23, 161)
        Me.OptDettaglioFatture.Name = "OptDettaglioFatture"
        Me.OptDettaglioFatture.Size = New System.Drawing.Size(122, 20)
        Me.OptDettaglioFatture.TabIndex = 534
        Me.OptDettaglioFatture.Text = "Dettaglio fatture "
        Me.OptDettaglioFatture.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.AncheLiquidazioniPeriodiche)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.PRiepilogoLiquidazioniIva)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(28, 70)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(677, 182)
        Me.Frame1.TabIndex = 535
        Me.Frame1.zCaption = "Riepilogo iva annuale"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'Frame2
        '
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(67, 32)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(8, 8)
        Me.Frame2.TabIndex = 0
        Me.Frame2.zCaption = "Frame"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Button2)
        Me.Frame3.Controls.Add(Me.CkSoloMovimentati)
        Me.Frame3.Controls.Add(Me.OptDettaglioFatture)
        Me.Frame3.Controls.Add(Me.OptDettaglioCodiciIva)
        Me.Frame3.Controls.Add(Me.pDichiarazioneIVA)
        Me.Frame3.Controls.Add(Me.OptSoloRighi)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(28, 396)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(677, 239)
        Me.Frame3.TabIndex = 536
        Me.Frame3.zCaption = "Elaborazione dati per dichiarazione IVA annuale"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Location = New System.Drawing.Point(480, 142)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(187, 78)
        Me.Button2.TabIndex = 549
        Me.Button2.Text = "Scarica il software " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di compilazione e " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "procedura " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "di controllo 2022"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = False
        '
        'CkSoloMovimentati
        '
        Me.CkSoloMovimentati.Location = New System.Drawing.Point(175, 125)
        Me.CkSoloMovimentati.Name = "CkSoloMovimentati"
        Me.CkSoloMovimentati.Size = New System.Drawing.Size(161, 20)
        Me.CkSoloMovimentati.TabIndex = 536
        Me.CkSoloMovimentati.Text = "Solo righi movimentati"
        Me.CkSoloMovimentati.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(20, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(644, 101)
        Me.Label2.TabIndex = 535
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.zDimensione = CType(6, BrariZa.Varie.Dimensioni)
        '
        'pElencoFatturePerCodiceIva
        '
        Me.pElencoFatturePerCodiceIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pElencoFatturePerCodiceIva.ForeColor = System.Drawing.Color.Blue
        Me.pElencoFatturePerCodiceIva.Location = New System.Drawing.Point(25, 12)
        Me.pElencoFatturePerCodiceIva.Name = "pElencoFatturePerCodiceIva"
        Me.pElencoFatturePerCodiceIva.Size = New System.Drawing.Size(340, 29)
        Me.pElencoFatturePerCodiceIva.TabIndex = 549
        Me.pElencoFatturePerCodiceIva.Text = "Elenco fatture per codice iva"
        Me.pElencoFatturePerCodiceIva.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.Controls.Add(Me.pElencoFatturePerCodiceIva)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.Location = New System.Drawing.Point(28, 272)
        Me.Frame4.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(677, 61)
        Me.Frame4.TabIndex = 550
        Me.Frame4.zCaption = ""
        Me.Frame4.zColore = System.Drawing.Color.Transparent
        Me.Frame4.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame4.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.zSpessoreBordo = 1
        Me.Frame4.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame4.zTred = False
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(269, 351)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(433, 57)
        Me.InfoLicN1.TabIndex = 551
        Me.InfoLicN1.Visible = False
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'StLiqIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 663)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StLiqIva"
        Me.Text = "Riepilogo iva annuale e dati per dichiarazione IVA"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents PRiepilogoLiquidazioniIva As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents AncheLiquidazioniPeriodiche As BrariZa.iDatiText
    Friend WithEvents pDichiarazioneIVA As System.Windows.Forms.Button
    Friend WithEvents OptSoloRighi As System.Windows.Forms.RadioButton
    Friend WithEvents OptDettaglioCodiciIva As System.Windows.Forms.RadioButton
    Friend WithEvents OptDettaglioFatture As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents CkSoloMovimentati As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pElencoFatturePerCodiceIva As Button
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
End Class
