<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSeltaRegCont
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSeltaRegCont))
        Me.PEsportaCsv = New System.Windows.Forms.Button()
        Me.RipristinaOrdinamento = New System.Windows.Forms.Button()
        Me.pStampa = New System.Windows.Forms.Button()
        Me.pRefresh = New System.Windows.Forms.Button()
        Me.GrigliaRegCont = New BrariZa.GrigliaX()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbImportoMovBan = New System.Windows.Forms.Label()
        Me.LbImportoRegCont = New System.Windows.Forms.Label()
        Me.LbContoPdC = New System.Windows.Forms.Label()
        Me.DaData = New BrariZa.iDatiText()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EnhToolTip1 = New System.EnhToolTip()
        Me.CkSelezMultipla = New System.Windows.Forms.CheckBox()
        Me.Lb99 = New System.Windows.Forms.Label()
        Me.LbTotSel = New System.Windows.Forms.Label()
        Me.pCollega = New System.Windows.Forms.Button()
        Me.CkSiaDareCheAvere = New System.Windows.Forms.CheckBox()
        Me.CkAncheRegGiaCollegate = New System.Windows.Forms.CheckBox()
        Me.LbListaIdRicon = New BrariZa.LabelMultiLine()
        Me.LbDescrMovDaCollegare = New BrariZa.LabelMultiLine()
        Me.SuspendLayout()
        '
        'PEsportaCsv
        '
        Me.PEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEsportaCsv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PEsportaCsv.Location = New System.Drawing.Point(814, 123)
        Me.PEsportaCsv.Name = "PEsportaCsv"
        Me.PEsportaCsv.Size = New System.Drawing.Size(154, 25)
        Me.PEsportaCsv.TabIndex = 519
        Me.PEsportaCsv.Text = "esporta su file csv (xls)"
        Me.PEsportaCsv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PEsportaCsv.UseVisualStyleBackColor = True
        Me.PEsportaCsv.Visible = False
        '
        'RipristinaOrdinamento
        '
        Me.RipristinaOrdinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RipristinaOrdinamento.Location = New System.Drawing.Point(843, 97)
        Me.RipristinaOrdinamento.Name = "RipristinaOrdinamento"
        Me.RipristinaOrdinamento.Size = New System.Drawing.Size(125, 22)
        Me.RipristinaOrdinamento.TabIndex = 520
        Me.RipristinaOrdinamento.Text = "ripristina ordinamento righe"
        Me.RipristinaOrdinamento.UseVisualStyleBackColor = True
        Me.RipristinaOrdinamento.Visible = False
        '
        'pStampa
        '
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pStampa.Location = New System.Drawing.Point(911, 123)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(75, 25)
        Me.pStampa.TabIndex = 522
        Me.pStampa.Text = "stampa"
        Me.pStampa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pStampa.UseVisualStyleBackColor = True
        Me.pStampa.Visible = False
        '
        'pRefresh
        '
        Me.pRefresh.Location = New System.Drawing.Point(209, 39)
        Me.pRefresh.Name = "pRefresh"
        Me.pRefresh.Size = New System.Drawing.Size(61, 24)
        Me.pRefresh.TabIndex = 533
        Me.pRefresh.Text = "refresh"
        Me.pRefresh.UseVisualStyleBackColor = True
        '
        'GrigliaRegCont
        '
        Me.GrigliaRegCont.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.Location = New System.Drawing.Point(5, 97)
        Me.GrigliaRegCont.Name = "GrigliaRegCont"
        Me.GrigliaRegCont.Size = New System.Drawing.Size(986, 413)
        Me.GrigliaRegCont.TabIndex = 535
        Me.GrigliaRegCont.zAbilitaFiltra = True
        Me.GrigliaRegCont.zAdattaColonneAlTitolo = True
        Me.GrigliaRegCont.zAlternateColor = False
        Me.GrigliaRegCont.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRegCont.zCaption = ""
        Me.GrigliaRegCont.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrigliaRegCont.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRegCont.zNomeCampoIngresso = Nothing
        Me.GrigliaRegCont.ZOrderBy = Nothing
        Me.GrigliaRegCont.zOrdineDescrescente = False
        Me.GrigliaRegCont.ZRecordSource = Nothing
        Me.GrigliaRegCont.zSpessoreBordo = 1
        Me.GrigliaRegCont.ZTabTemp = ""
        Me.GrigliaRegCont.zTred = False
        Me.GrigliaRegCont.zValoreIniziale = Nothing
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 38)
        Me.Label2.TabIndex = 538
        Me.Label2.Text = "Registrazioni contabili dal"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(292, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 48)
        Me.Label4.TabIndex = 541
        Me.Label4.Text = "Movimento bancario da collegare"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LbImportoMovBan
        '
        Me.LbImportoMovBan.AutoSize = True
        Me.LbImportoMovBan.Location = New System.Drawing.Point(892, 27)
        Me.LbImportoMovBan.Name = "LbImportoMovBan"
        Me.LbImportoMovBan.Size = New System.Drawing.Size(94, 13)
        Me.LbImportoMovBan.TabIndex = 542
        Me.LbImportoMovBan.Text = "LbImportoMovBan"
        '
        'LbImportoRegCont
        '
        Me.LbImportoRegCont.AutoSize = True
        Me.LbImportoRegCont.Location = New System.Drawing.Point(892, 40)
        Me.LbImportoRegCont.Name = "LbImportoRegCont"
        Me.LbImportoRegCont.Size = New System.Drawing.Size(96, 13)
        Me.LbImportoRegCont.TabIndex = 543
        Me.LbImportoRegCont.Text = "LbImportoRegCont"
        '
        'LbContoPdC
        '
        Me.LbContoPdC.AutoSize = True
        Me.LbContoPdC.Location = New System.Drawing.Point(924, 4)
        Me.LbContoPdC.Name = "LbContoPdC"
        Me.LbContoPdC.Size = New System.Drawing.Size(67, 13)
        Me.LbContoPdC.TabIndex = 544
        Me.LbContoPdC.Text = "LbContoPdC"
        '
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(10, 40)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(67, 23)
        Me.DaData.TabIndex = 545
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "dal"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.DaData.zLunLabel = BrariZa.iDatiText.zLunLabelClass.predefinita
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(890, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 546
        Me.Label1.Text = "Banca"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(391, 13)
        Me.Label5.TabIndex = 547
        Me.Label5.Text = "Doppio click per collegare/scollegare le registrazioni contabli ai movimenti banc" & _
            "ari"
        '
        'CkSelezMultipla
        '
        Me.CkSelezMultipla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkSelezMultipla.Location = New System.Drawing.Point(359, 521)
        Me.CkSelezMultipla.Name = "CkSelezMultipla"
        Me.CkSelezMultipla.Size = New System.Drawing.Size(112, 17)
        Me.CkSelezMultipla.TabIndex = 548
        Me.CkSelezMultipla.Text = "Selezione Multipla"
        Me.CkSelezMultipla.UseVisualStyleBackColor = True
        '
        'Lb99
        '
        Me.Lb99.AutoSize = True
        Me.Lb99.Location = New System.Drawing.Point(477, 520)
        Me.Lb99.Name = "Lb99"
        Me.Lb99.Size = New System.Drawing.Size(151, 13)
        Me.Lb99.TabIndex = 549
        Me.Lb99.Text = "Totale registrazioni selezionate"
        '
        'LbTotSel
        '
        Me.LbTotSel.AutoSize = True
        Me.LbTotSel.Location = New System.Drawing.Point(629, 520)
        Me.LbTotSel.Name = "LbTotSel"
        Me.LbTotSel.Size = New System.Drawing.Size(50, 13)
        Me.LbTotSel.TabIndex = 550
        Me.LbTotSel.Text = "LbTotSel"
        '
        'pCollega
        '
        Me.pCollega.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pCollega.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pCollega.Location = New System.Drawing.Point(685, 516)
        Me.pCollega.Name = "pCollega"
        Me.pCollega.Size = New System.Drawing.Size(86, 20)
        Me.pCollega.TabIndex = 551
        Me.pCollega.Text = "Collega"
        Me.pCollega.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pCollega.UseVisualStyleBackColor = True
        '
        'CkSiaDareCheAvere
        '
        Me.CkSiaDareCheAvere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkSiaDareCheAvere.Location = New System.Drawing.Point(83, 15)
        Me.CkSiaDareCheAvere.Name = "CkSiaDareCheAvere"
        Me.CkSiaDareCheAvere.Size = New System.Drawing.Size(120, 25)
        Me.CkSiaDareCheAvere.TabIndex = 552
        Me.CkSiaDareCheAvere.Text = "Sia dare che avere"
        Me.CkSiaDareCheAvere.UseVisualStyleBackColor = True
        '
        'CkAncheRegGiaCollegate
        '
        Me.CkAncheRegGiaCollegate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkAncheRegGiaCollegate.Location = New System.Drawing.Point(83, 35)
        Me.CkAncheRegGiaCollegate.Name = "CkAncheRegGiaCollegate"
        Me.CkAncheRegGiaCollegate.Size = New System.Drawing.Size(120, 34)
        Me.CkAncheRegGiaCollegate.TabIndex = 553
        Me.CkAncheRegGiaCollegate.Text = "Anche registrazioni già collegate"
        Me.CkAncheRegGiaCollegate.UseVisualStyleBackColor = True
        '
        'LbListaIdRicon
        '
        Me.LbListaIdRicon.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LbListaIdRicon.Location = New System.Drawing.Point(672, 12)
        Me.LbListaIdRicon.Name = "LbListaIdRicon"
        Me.LbListaIdRicon.Size = New System.Drawing.Size(56, 67)
        Me.LbListaIdRicon.TabIndex = 555
        Me.LbListaIdRicon.zBackColor = System.Drawing.SystemColors.Control
        Me.LbListaIdRicon.zDimensione = BrariZa.Varie.Dimensioni.XS
        Me.LbListaIdRicon.zText = "LbListaIdRicon"
        Me.LbListaIdRicon.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'LbDescrMovDaCollegare
        '
        Me.LbDescrMovDaCollegare.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LbDescrMovDaCollegare.Location = New System.Drawing.Point(359, 12)
        Me.LbDescrMovDaCollegare.Name = "LbDescrMovDaCollegare"
        Me.LbDescrMovDaCollegare.Size = New System.Drawing.Size(307, 64)
        Me.LbDescrMovDaCollegare.TabIndex = 556
        Me.LbDescrMovDaCollegare.zBackColor = System.Drawing.SystemColors.Control
        Me.LbDescrMovDaCollegare.zDimensione = BrariZa.Varie.Dimensioni.S
        Me.LbDescrMovDaCollegare.zText = "LbDescrMovDaCollegare"
        Me.LbDescrMovDaCollegare.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'FrmSeltaRegCont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(998, 542)
        Me.Controls.Add(Me.LbDescrMovDaCollegare)
        Me.Controls.Add(Me.pCollega)
        Me.Controls.Add(Me.LbTotSel)
        Me.Controls.Add(Me.Lb99)
        Me.Controls.Add(Me.LbListaIdRicon)
        Me.Controls.Add(Me.pRefresh)
        Me.Controls.Add(Me.CkAncheRegGiaCollegate)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.CkSiaDareCheAvere)
        Me.Controls.Add(Me.CkSelezMultipla)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LbContoPdC)
        Me.Controls.Add(Me.LbImportoRegCont)
        Me.Controls.Add(Me.LbImportoMovBan)
        Me.Controls.Add(Me.pStampa)
        Me.Controls.Add(Me.RipristinaOrdinamento)
        Me.Controls.Add(Me.PEsportaCsv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GrigliaRegCont)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSeltaRegCont"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riconciliazione bancaria: selezione registrazioni contabili da collegare"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PEsportaCsv As System.Windows.Forms.Button
    Friend WithEvents RipristinaOrdinamento As System.Windows.Forms.Button
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents pRefresh As System.Windows.Forms.Button
    Friend WithEvents GrigliaRegCont As BrariZa.GrigliaX
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbImportoMovBan As System.Windows.Forms.Label
    Friend WithEvents LbImportoRegCont As System.Windows.Forms.Label
    Friend WithEvents LbContoPdC As System.Windows.Forms.Label
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EnhToolTip1 As System.EnhToolTip
    Friend WithEvents CkSelezMultipla As System.Windows.Forms.CheckBox
    Friend WithEvents Lb99 As System.Windows.Forms.Label
    Friend WithEvents LbTotSel As System.Windows.Forms.Label
    Friend WithEvents pCollega As System.Windows.Forms.Button
    Friend WithEvents CkSiaDareCheAvere As System.Windows.Forms.CheckBox
    Friend WithEvents CkAncheRegGiaCollegate As System.Windows.Forms.CheckBox
    Friend WithEvents LbListaIdRicon As BrariZa.LabelMultiLine
    Friend WithEvents LbDescrMovDaCollegare As BrariZa.LabelMultiLine
End Class
