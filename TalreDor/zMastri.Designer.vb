<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zMastri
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
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zMastri))
    Me.Frame1 = New BrariZa.Frame()
    Me.PNuovo = New BrariZa.Bottone(Me.components)
    Me.Frame3 = New BrariZa.Frame()
    Me.PApri = New BrariZa.Bottone(Me.components)
    Me.Rt1 = New BrariZa.Rt()
    Me.PElimina = New BrariZa.Bottone(Me.components)
    Me.PConferma = New BrariZa.Bottone(Me.components)
    Me.Descrizione = New BrariZa.iDatiText()
    Me.Fisso = New BrariZa.iDatiText()
    Me.Cod = New BrariZa.iDatiText()
    Me.TabControl1 = New BrariZa.McTab()
    Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
    Me.McHelp1 = New BrariZa.McHelp()
    Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
    Me.TabControlInserimentoDati = New BrariZa.McTab()
    Me.TabDati1 = New BrariZa.McTabPage(Me.components)
    Me.McHelp2 = New BrariZa.McHelp()
    Me.PatrEcon = New BrariZa.RtCombo()
    Me.pStampa = New System.Windows.Forms.Button()
    Me.Frame1.SuspendLayout
    Me.Frame3.SuspendLayout
    Me.TabControl1.SuspendLayout
    Me.TabNuovoApri.SuspendLayout
    Me.TabInserimentoDati.SuspendLayout
    Me.TabControlInserimentoDati.SuspendLayout
    Me.TabDati1.SuspendLayout
    Me.SuspendLayout
    '
    'Frame1
    '
    Me.Frame1.Controls.Add(Me.PNuovo)
    Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame1.Location = New System.Drawing.Point(34, 89)
    Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
    Me.Frame1.Name = "Frame1"
    Me.Frame1.Size = New System.Drawing.Size(503, 56)
    Me.Frame1.TabIndex = 23
    Me.Frame1.zCaption = ""
    Me.Frame1.zColore = System.Drawing.Color.Transparent
    Me.Frame1.zColoreLabel = System.Drawing.Color.SlateGray
    Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame1.zSpessoreBordo = 1
    Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
    Me.Frame1.zTred = false
    '
    'PNuovo
    '
    Me.PNuovo.AutoSize = true
    Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
    Me.PNuovo.ForeColor = System.Drawing.Color.Blue
    Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"),System.Drawing.Image)
    Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PNuovo.Location = New System.Drawing.Point(15, 16)
    Me.PNuovo.Name = "PNuovo"
    Me.PNuovo.Size = New System.Drawing.Size(88, 33)
    Me.PNuovo.TabIndex = 2
    Me.PNuovo.Text = "Nuovo"
    Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PNuovo.UseVisualStyleBackColor = true
    Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
    Me.PNuovo.zTred = false
    '
    'Frame3
    '
    Me.Frame3.Controls.Add(Me.PApri)
    Me.Frame3.Controls.Add(Me.Rt1)
    Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame3.Location = New System.Drawing.Point(34, 165)
    Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
    Me.Frame3.Name = "Frame3"
    Me.Frame3.Size = New System.Drawing.Size(503, 70)
    Me.Frame3.TabIndex = 22
    Me.Frame3.zCaption = ""
    Me.Frame3.zColore = System.Drawing.Color.Transparent
    Me.Frame3.zColoreLabel = System.Drawing.Color.SlateGray
    Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Frame3.zSpessoreBordo = 1
    Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
    Me.Frame3.zTred = false
    '
    'PApri
    '
    Me.PApri.AutoSize = true
    Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
    Me.PApri.ForeColor = System.Drawing.Color.Blue
    Me.PApri.Image = CType(resources.GetObject("PApri.Image"),System.Drawing.Image)
    Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PApri.Location = New System.Drawing.Point(15, 34)
    Me.PApri.Name = "PApri"
    Me.PApri.Size = New System.Drawing.Size(71, 33)
    Me.PApri.TabIndex = 21
    Me.PApri.Text = "Apri"
    Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PApri.UseVisualStyleBackColor = true
    Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.Apri
    Me.PApri.zTred = false
    '
    'Rt1
    '
    Me.Rt1.BackColor = System.Drawing.Color.Transparent
    Me.Rt1.Location = New System.Drawing.Point(15, 4)
    Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
    Me.Rt1.Name = "Rt1"
    Me.Rt1.Size = New System.Drawing.Size(472, 23)
    Me.Rt1.TabIndex = 0
    Me.Rt1.Value = ""
    Me.Rt1.zAllineaDx = false
    Me.Rt1.zCaption = "Codice"
    Me.Rt1.zColoreBlu = false
    Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.Rt1.zEsceAncheSeNonEsiste = false
    Me.Rt1.zEventoBinocolo = false
    Me.Rt1.zINIfile = ""
    Me.Rt1.zLunCod = 50
    Me.Rt1.zLunLabel = 50
    Me.Rt1.zMaiuscolo = true
    Me.Rt1.zMaxLength = 32767
    Me.Rt1.zNomeCampoDescr = "Descrizione"
    Me.Rt1.zNomeCampoDescr1 = ""
    Me.Rt1.zNomeCampoField = Nothing
    Me.Rt1.zNomeCampoIngresso = "Cod"
    Me.Rt1.zObbligatorio = false
    Me.Rt1.zOrderBy = "Cod"
    Me.Rt1.zOrdineDescrescente = false
    Me.Rt1.zPriorita = 0
    Me.Rt1.zRecordSource = ""
    Me.Rt1.zRsData = ""
    Me.Rt1.zSt = Nothing
    Me.Rt1.zTipo = GetType(String)
    Me.Rt1.zTitolo = ""
    Me.Rt1.zTrePt = false
    '
    'PElimina
    '
    Me.PElimina.AutoSize = true
    Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!)
    Me.PElimina.ForeColor = System.Drawing.Color.Blue
    Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"),System.Drawing.Image)
    Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PElimina.Location = New System.Drawing.Point(466, 233)
    Me.PElimina.Name = "PElimina"
    Me.PElimina.Size = New System.Drawing.Size(90, 33)
    Me.PElimina.TabIndex = 4
    Me.PElimina.Text = "Elimina"
    Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PElimina.UseVisualStyleBackColor = true
    Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Elimina
    Me.PElimina.zTred = false
    '
    'PConferma
    '
    Me.PConferma.AutoSize = true
    Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11!, System.Drawing.FontStyle.Bold)
    Me.PConferma.ForeColor = System.Drawing.Color.Blue
    Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"),System.Drawing.Image)
    Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.PConferma.Location = New System.Drawing.Point(341, 232)
    Me.PConferma.Name = "PConferma"
    Me.PConferma.Size = New System.Drawing.Size(86, 33)
    Me.PConferma.TabIndex = 3
    Me.PConferma.Text = "Salva"
    Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.PConferma.UseVisualStyleBackColor = true
    Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Conferma
    Me.PConferma.zTred = false
    '
    'Descrizione
    '
    Me.Descrizione.BackColor = System.Drawing.Color.Transparent
    Me.Descrizione.Location = New System.Drawing.Point(24, 105)
    Me.Descrizione.Name = "Descrizione"
    Me.Descrizione.Size = New System.Drawing.Size(436, 23)
    Me.Descrizione.TabIndex = 68
    Me.Descrizione.Value = ""
    Me.Descrizione.zAllineaDx = false
    Me.Descrizione.zCaption = "Descrizione"
    Me.Descrizione.zColoreBlu = false
    Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.Descrizione.zLunLabel = 130
    Me.Descrizione.zMaiuscolo = false
    Me.Descrizione.zMaxDecimali = -1
    Me.Descrizione.zMaxLength = 32767
    Me.Descrizione.zMultiLine = false
    Me.Descrizione.zNomeCampoField = Nothing
    Me.Descrizione.zNumDecimali = 2
    Me.Descrizione.zPriorita = 0
    Me.Descrizione.zRsData = "TaInte"
    Me.Descrizione.zTipo = GetType(String)
    '
    'Fisso
    '
    Me.Fisso.BackColor = System.Drawing.Color.Transparent
    Me.Fisso.Location = New System.Drawing.Point(215, 76)
    Me.Fisso.Name = "Fisso"
    Me.Fisso.Size = New System.Drawing.Size(54, 23)
    Me.Fisso.TabIndex = 67
    Me.Fisso.Value = ""
    Me.Fisso.zAllineaDx = false
    Me.Fisso.zCaption = "Fisso"
    Me.Fisso.zColoreBlu = false
    Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.Fisso.zLunLabel = 130
    Me.Fisso.zMaiuscolo = false
    Me.Fisso.zMaxDecimali = -1
    Me.Fisso.zMaxLength = 32767
    Me.Fisso.zMultiLine = false
    Me.Fisso.zNomeCampoField = ""
    Me.Fisso.zNumDecimali = 0
    Me.Fisso.zPriorita = 0
    Me.Fisso.zRsData = "TaInte"
    Me.Fisso.zTipo = GetType(Boolean)
    '
    'Cod
    '
    Me.Cod.BackColor = System.Drawing.Color.Transparent
    Me.Cod.Location = New System.Drawing.Point(24, 76)
    Me.Cod.Name = "Cod"
    Me.Cod.Size = New System.Drawing.Size(185, 23)
    Me.Cod.TabIndex = 65
    Me.Cod.Value = ""
    Me.Cod.zAllineaDx = false
    Me.Cod.zCaption = "Codice"
    Me.Cod.zColoreBlu = false
    Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.Cod.zLunLabel = 130
    Me.Cod.zMaiuscolo = true
    Me.Cod.zMaxDecimali = -1
    Me.Cod.zMaxLength = 32767
    Me.Cod.zMultiLine = false
    Me.Cod.zNomeCampoField = ""
    Me.Cod.zNumDecimali = 0
    Me.Cod.zPriorita = 0
    Me.Cod.zRsData = "TaInte"
    Me.Cod.zTipo = GetType(String)
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabNuovoApri)
    Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
    Me.TabControl1.Location = New System.Drawing.Point(0, 0)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.Size = New System.Drawing.Size(566, 333)
    Me.TabControl1.TabIndex = 4
    Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
    Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
    Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
    Me.TabControl1.zMaxHeightTab = 65
    Me.TabControl1.zMaxWidthTab = 10000
    Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
    Me.TabControl1.zTred = false
    '
    'TabNuovoApri
    '
    Me.TabNuovoApri.Controls.Add(Me.pStampa)
    Me.TabNuovoApri.Controls.Add(Me.McHelp1)
    Me.TabNuovoApri.Controls.Add(Me.Frame1)
    Me.TabNuovoApri.Controls.Add(Me.Frame3)
    Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
    Me.TabNuovoApri.Name = "TabNuovoApri"
    Me.TabNuovoApri.Size = New System.Drawing.Size(562, 310)
    Me.TabNuovoApri.TabIndex = 0
    Me.TabNuovoApri.zEnabled = true
    Me.TabNuovoApri.zText = "Nuovo/apri"
    Me.TabNuovoApri.zVisible = true
    '
    'McHelp1
    '
    Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
    Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.McHelp1.Location = New System.Drawing.Point(34, 22)
    Me.McHelp1.Name = "McHelp1"
    Me.McHelp1.Size = New System.Drawing.Size(361, 40)
    Me.McHelp1.TabIndex = 60
    Me.McHelp1.TabStop = false
    Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
    Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.McHelp1.zFileDaAprire = "zMastri-McHelp.html"
    '
    'TabInserimentoDati
    '
    Me.TabInserimentoDati.Controls.Add(Me.PConferma)
    Me.TabInserimentoDati.Controls.Add(Me.PElimina)
    Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
    Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
    Me.TabInserimentoDati.Name = "TabInserimentoDati"
    Me.TabInserimentoDati.Size = New System.Drawing.Size(562, 310)
    Me.TabInserimentoDati.TabIndex = 1
    Me.TabInserimentoDati.zEnabled = true
    Me.TabInserimentoDati.zText = "TabInserimentoDati"
    Me.TabInserimentoDati.zVisible = true
    '
    'TabControlInserimentoDati
    '
    Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
    Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
    Me.TabControlInserimentoDati.Location = New System.Drawing.Point(7, 4)
    Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
    Me.TabControlInserimentoDati.Size = New System.Drawing.Size(551, 241)
    Me.TabControlInserimentoDati.TabIndex = 0
    Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
    Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
    Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
    Me.TabControlInserimentoDati.zMaxHeightTab = 65
    Me.TabControlInserimentoDati.zMaxWidthTab = 10000
    Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1})
    Me.TabControlInserimentoDati.zTred = false
    '
    'TabDati1
    '
    Me.TabDati1.Controls.Add(Me.McHelp2)
    Me.TabDati1.Controls.Add(Me.PatrEcon)
    Me.TabDati1.Controls.Add(Me.Cod)
    Me.TabDati1.Controls.Add(Me.Fisso)
    Me.TabDati1.Controls.Add(Me.Descrizione)
    Me.TabDati1.Location = New System.Drawing.Point(2, 2)
    Me.TabDati1.Name = "TabDati1"
    Me.TabDati1.Size = New System.Drawing.Size(547, 218)
    Me.TabDati1.TabIndex = 0
    Me.TabDati1.zEnabled = true
    Me.TabDati1.zText = "dati"
    Me.TabDati1.zVisible = true
    '
    'McHelp2
    '
    Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
    Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.McHelp2.Location = New System.Drawing.Point(24, 13)
    Me.McHelp2.Name = "McHelp2"
    Me.McHelp2.Size = New System.Drawing.Size(245, 40)
    Me.McHelp2.TabIndex = 71
    Me.McHelp2.TabStop = false
    Me.McHelp2.zCaption = "Clicca quì per istruzioni"
    Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.McHelp2.zFileDaAprire = "zMastri-McHelp.html#Dati"
    '
    'PatrEcon
    '
    Me.PatrEcon.BackColor = System.Drawing.SystemColors.Control
    Me.PatrEcon.Location = New System.Drawing.Point(24, 134)
    Me.PatrEcon.Name = "PatrEcon"
    Me.PatrEcon.Size = New System.Drawing.Size(290, 23)
    Me.PatrEcon.TabIndex = 69
    Me.PatrEcon.Value = ""
    Me.PatrEcon.zAllineaDx = false
    Me.PatrEcon.zCaption = "Tipo"
    Me.PatrEcon.zDimensione = BrariZa.Varie.Dimensioni.Medio
    Me.PatrEcon.zLunLabel = 130
    Me.PatrEcon.zNomeCampoField = ""
    Me.PatrEcon.zPriorita = 0
    Me.PatrEcon.zRecordSource = "select * from patrecon"
    Me.PatrEcon.zRsData = "TaInte"
    Me.PatrEcon.zT1Invisible = false
    '
    'pStampa
    '
    Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.pStampa.ForeColor = System.Drawing.Color.Blue
    Me.pStampa.Location = New System.Drawing.Point(34, 259)
    Me.pStampa.Name = "pStampa"
    Me.pStampa.Size = New System.Drawing.Size(149, 25)
    Me.pStampa.TabIndex = 527
    Me.pStampa.Text = "stampa elenco mastri"
    Me.pStampa.UseVisualStyleBackColor = true
    '
    'zMastri
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(566, 331)
    Me.Controls.Add(Me.TabControl1)
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Name = "zMastri"
    Me.Text = "Tabella MASTRI"
    Me.Frame1.ResumeLayout(false)
    Me.Frame1.PerformLayout
    Me.Frame3.ResumeLayout(false)
    Me.Frame3.PerformLayout
    Me.TabControl1.ResumeLayout(false)
    Me.TabNuovoApri.ResumeLayout(false)
    Me.TabInserimentoDati.ResumeLayout(false)
    Me.TabInserimentoDati.PerformLayout
    Me.TabControlInserimentoDati.ResumeLayout(false)
    Me.TabDati1.ResumeLayout(false)
    Me.ResumeLayout(false)

End Sub
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents PatrEcon As BrariZa.RtCombo
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents pStampa As System.Windows.Forms.Button
End Class
