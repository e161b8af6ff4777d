<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StElencofattPagate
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
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents pTutti As System.Windows.Forms.Button
    Friend WithEvents AaConto As BrariZa.Rt
    Friend WithEvents DaConto As BrariZa.Rt
    Friend WithEvents pVisualizzaSuGrigliaFatturePagate As BrariZa.Bottone
    Friend WithEvents Label14 As BrariZa.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StElencofattPagate))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.CFP = New BrariZa.RtCombo()
        Me.pTutti = New System.Windows.Forms.Button()
        Me.AaConto = New BrariZa.Rt()
        Me.DaConto = New BrariZa.Rt()
        Me.pVisualizzaSuGrigliaFatturePagate = New BrariZa.Bottone(Me.components)
        Me.Label14 = New BrariZa.Label(Me.components)
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(28, 173)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(242, 23)
        Me.AaData.TabIndex = 14
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "a data pagamento"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DaData.Location = New System.Drawing.Point(28, 144)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(242, 23)
        Me.DaData.TabIndex = 13
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "da data pagamento"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.CFP.Location = New System.Drawing.Point(28, 55)
        Me.CFP.Name = "CFP"
        Me.CFP.Size = New System.Drawing.Size(295, 25)
        Me.CFP.TabIndex = 57
        Me.CFP.Value = ""
        Me.CFP.zAllineaDx = False
        Me.CFP.zCaption = "Clienti o fornitori"
        Me.CFP.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFP.zLunLabel = 180
        Me.CFP.zNomeCampoField = "CFP"
        Me.CFP.zPriorita = 0
        Me.CFP.zRecordSource = "select * from CFP Where Tutti=0"
        Me.CFP.zRsData = ""
        Me.CFP.zT1Invisible = False
        '
        'pTutti
        '
        Me.pTutti.Location = New System.Drawing.Point(161, 100)
        Me.pTutti.Name = "pTutti"
        Me.pTutti.Size = New System.Drawing.Size(39, 20)
        Me.pTutti.TabIndex = 709
        Me.pTutti.Text = "tutti"
        Me.pTutti.UseVisualStyleBackColor = True
        '
        'AaConto
        '
        Me.AaConto.BackColor = System.Drawing.Color.Transparent
        Me.AaConto.Location = New System.Drawing.Point(28, 115)
        Me.AaConto.Name = "AaConto"
        Me.AaConto.Size = New System.Drawing.Size(534, 23)
        Me.AaConto.TabIndex = 707
        Me.AaConto.Value = ""
        Me.AaConto.zAllineaDx = False
        Me.AaConto.zCaption = "AaConto"
        Me.AaConto.zColoreBlu = False
        Me.AaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        Me.DaConto.Location = New System.Drawing.Point(28, 86)
        Me.DaConto.Name = "DaConto"
        Me.DaConto.Size = New System.Drawing.Size(534, 23)
        Me.DaConto.TabIndex = 706
        Me.DaConto.Value = ""
        Me.DaConto.zAllineaDx = False
        Me.DaConto.zCaption = "DaConto"
        Me.DaConto.zColoreBlu = False
        Me.DaConto.zDimensione = BrariZa.Varie.Dimensioni.Normale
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
        'pVisualizzaSuGrigliaFatturePagate
        '
        Me.pVisualizzaSuGrigliaFatturePagate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pVisualizzaSuGrigliaFatturePagate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pVisualizzaSuGrigliaFatturePagate.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaSuGrigliaFatturePagate.Image = CType(resources.GetObject("pVisualizzaSuGrigliaFatturePagate.Image"), System.Drawing.Image)
        Me.pVisualizzaSuGrigliaFatturePagate.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.pVisualizzaSuGrigliaFatturePagate.Location = New System.Drawing.Point(207, 214)
        Me.pVisualizzaSuGrigliaFatturePagate.Name = "pVisualizzaSuGrigliaFatturePagate"
        Me.pVisualizzaSuGrigliaFatturePagate.Size = New System.Drawing.Size(126, 32)
        Me.pVisualizzaSuGrigliaFatturePagate.TabIndex = 710
        Me.pVisualizzaSuGrigliaFatturePagate.Text = "Visualizza"
        Me.pVisualizzaSuGrigliaFatturePagate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pVisualizzaSuGrigliaFatturePagate.UseVisualStyleBackColor = True
        Me.pVisualizzaSuGrigliaFatturePagate.zTipo = BrariZa.Bottone.TipiBottone.InfoCalculators
        Me.pVisualizzaSuGrigliaFatturePagate.zTred = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(12, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(188, 34)
        Me.Label14.TabIndex = 735
        Me.Label14.Text = "Elenco fatture pagate:  "
        Me.Label14.zDimensione = BrariZa.Varie.Dimensioni.Grande3
        '
        'StElencofattPagate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(635, 267)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.pVisualizzaSuGrigliaFatturePagate)
        Me.Controls.Add(Me.pTutti)
        Me.Controls.Add(Me.AaConto)
        Me.Controls.Add(Me.DaConto)
        Me.Controls.Add(Me.CFP)
        Me.Controls.Add(Me.DaData)
        Me.Controls.Add(Me.AaData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StElencofattPagate"
        Me.Text = "Elenco fatture pagate"
        Me.ResumeLayout(False)

    End Sub
End Class
