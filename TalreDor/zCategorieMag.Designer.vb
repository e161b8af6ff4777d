<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCategorieMag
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo2")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo3")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo4")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo0", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nodo1", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zCategorieMag))
        Me.TV = New System.Windows.Forms.TreeView()
        Me.FrameDati = New BrariZa.Frame()
        Me.pChiudi = New BrariZa.Bottone(Me.components)
        Me.pElimina = New BrariZa.Bottone(Me.components)
        Me.pConferma = New BrariZa.Bottone(Me.components)
        Me.ID = New BrariZa.iDatiText()
        Me.Nuovo = New BrariZa.iDatiText()
        Me.CodFiglio = New BrariZa.iDatiText()
        Me.CodPadre = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.Posi = New BrariZa.iDatiText()
        Me.pModificare = New BrariZa.Bottone(Me.components)
        Me.pInserire2 = New BrariZa.Bottone(Me.components)
        Me.pInserire1 = New BrariZa.Bottone(Me.components)
        Me.Label100 = New BrariZa.Label(Me.components)
        Me.pRefresh = New BrariZa.Bottone(Me.components)
        Me.Label200 = New BrariZa.Label(Me.components)
        Me.McHelp1 = New BrariZa.McHelp()
        Me.FrameDati.SuspendLayout()
        Me.SuspendLayout()
        '
        'TV
        '
        Me.TV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TV.Location = New System.Drawing.Point(8, 67)
        Me.TV.Name = "TV"
        TreeNode1.Name = "Nodo2"
        TreeNode1.Text = "Nodo2"
        TreeNode2.Name = "Nodo3"
        TreeNode2.Text = "Nodo3"
        TreeNode3.Name = "Nodo4"
        TreeNode3.Text = "Nodo4"
        TreeNode4.Name = "Nodo0"
        TreeNode4.Text = "Nodo0"
        TreeNode5.Name = "Nodo1"
        TreeNode5.Text = "Nodo1"
        Me.TV.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        Me.TV.Size = New System.Drawing.Size(331, 387)
        Me.TV.TabIndex = 99
        '
        'FrameDati
        '
        Me.FrameDati.Controls.Add(Me.pChiudi)
        Me.FrameDati.Controls.Add(Me.pElimina)
        Me.FrameDati.Controls.Add(Me.pConferma)
        Me.FrameDati.Controls.Add(Me.ID)
        Me.FrameDati.Controls.Add(Me.Nuovo)
        Me.FrameDati.Controls.Add(Me.CodFiglio)
        Me.FrameDati.Controls.Add(Me.CodPadre)
        Me.FrameDati.Controls.Add(Me.Descrizione)
        Me.FrameDati.Controls.Add(Me.Posi)
        Me.FrameDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameDati.Location = New System.Drawing.Point(356, 143)
        Me.FrameDati.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameDati.Name = "FrameDati"
        Me.FrameDati.Size = New System.Drawing.Size(336, 235)
        Me.FrameDati.TabIndex = 3
        Me.FrameDati.zCaption = "FrameDati"
        Me.FrameDati.zColore = System.Drawing.Color.Transparent
        Me.FrameDati.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.FrameDati.zSpessoreBordo = 1
        Me.FrameDati.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameDati.zTred = False
        '
        'pChiudi
        '
        Me.pChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pChiudi.ForeColor = System.Drawing.Color.Black
        Me.pChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pChiudi.Location = New System.Drawing.Point(308, 9)
        Me.pChiudi.Name = "pChiudi"
        Me.pChiudi.Size = New System.Drawing.Size(25, 30)
        Me.pChiudi.TabIndex = 331
        Me.pChiudi.Text = "X"
        Me.pChiudi.UseVisualStyleBackColor = True
        Me.pChiudi.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pChiudi.zTred = False
        '
        'pElimina
        '
        Me.pElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pElimina.ForeColor = System.Drawing.Color.Black
        Me.pElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pElimina.Location = New System.Drawing.Point(198, 191)
        Me.pElimina.Name = "pElimina"
        Me.pElimina.Size = New System.Drawing.Size(104, 30)
        Me.pElimina.TabIndex = 330
        Me.pElimina.Text = "Elimina"
        Me.pElimina.UseVisualStyleBackColor = True
        Me.pElimina.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pElimina.zTred = False
        '
        'pConferma
        '
        Me.pConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pConferma.ForeColor = System.Drawing.Color.Black
        Me.pConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConferma.Location = New System.Drawing.Point(88, 191)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(104, 30)
        Me.pConferma.TabIndex = 329
        Me.pConferma.Text = "Conferma"
        Me.pConferma.UseVisualStyleBackColor = True
        Me.pConferma.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pConferma.zTred = False
        '
        'ID
        '
        Me.ID.BackColor = System.Drawing.Color.Transparent
        Me.ID.Enabled = False
        Me.ID.Location = New System.Drawing.Point(13, 203)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(69, 18)
        Me.ID.TabIndex = 328
        Me.ID.Value = ""
        Me.ID.zAllineaDx = False
        Me.ID.zCaption = "id"
        Me.ID.zColoreBlu = False
        Me.ID.zDimensione = BrariZa.Varie.Dimensioni.MoltoPiccola
        Me.ID.zLunLabel = 20
        Me.ID.zMaiuscolo = False
        Me.ID.zMaxDecimali = -1
        Me.ID.zMaxLength = 32767
        Me.ID.zMultiLine = False
        Me.ID.zNomeCampoField = Nothing
        Me.ID.zNumDecimali = 2
        Me.ID.zPriorita = 0
        Me.ID.zRsData = ""
        Me.ID.zTipo = GetType(String)
        '
        'Nuovo
        '
        Me.Nuovo.BackColor = System.Drawing.Color.Transparent
        Me.Nuovo.Enabled = False
        Me.Nuovo.Location = New System.Drawing.Point(13, 179)
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(51, 18)
        Me.Nuovo.TabIndex = 327
        Me.Nuovo.Value = ""
        Me.Nuovo.zAllineaDx = False
        Me.Nuovo.zCaption = "Nuovo"
        Me.Nuovo.zColoreBlu = False
        Me.Nuovo.zDimensione = BrariZa.Varie.Dimensioni.MoltoPiccola
        Me.Nuovo.zLunLabel = 80
        Me.Nuovo.zMaiuscolo = False
        Me.Nuovo.zMaxDecimali = -1
        Me.Nuovo.zMaxLength = 32767
        Me.Nuovo.zMultiLine = False
        Me.Nuovo.zNomeCampoField = Nothing
        Me.Nuovo.zNumDecimali = 2
        Me.Nuovo.zPriorita = 0
        Me.Nuovo.zRsData = ""
        Me.Nuovo.zTipo = GetType(Boolean)
        '
        'CodFiglio
        '
        Me.CodFiglio.BackColor = System.Drawing.Color.Transparent
        Me.CodFiglio.Location = New System.Drawing.Point(13, 56)
        Me.CodFiglio.Name = "CodFiglio"
        Me.CodFiglio.Size = New System.Drawing.Size(289, 23)
        Me.CodFiglio.TabIndex = 326
        Me.CodFiglio.Value = ""
        Me.CodFiglio.zAllineaDx = False
        Me.CodFiglio.zCaption = "Figlio"
        Me.CodFiglio.zColoreBlu = False
        Me.CodFiglio.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CodFiglio.zLunLabel = 80
        Me.CodFiglio.zMaiuscolo = False
        Me.CodFiglio.zMaxDecimali = 5
        Me.CodFiglio.zMaxLength = 30
        Me.CodFiglio.zMultiLine = False
        Me.CodFiglio.zNomeCampoField = "Prezzo"
        Me.CodFiglio.zNumDecimali = 0
        Me.CodFiglio.zPriorita = 0
        Me.CodFiglio.zRsData = ""
        Me.CodFiglio.zTipo = GetType(String)
        '
        'CodPadre
        '
        Me.CodPadre.BackColor = System.Drawing.Color.Transparent
        Me.CodPadre.Enabled = False
        Me.CodPadre.Location = New System.Drawing.Point(13, 27)
        Me.CodPadre.Name = "CodPadre"
        Me.CodPadre.Size = New System.Drawing.Size(289, 23)
        Me.CodPadre.TabIndex = 324
        Me.CodPadre.Value = ""
        Me.CodPadre.zAllineaDx = False
        Me.CodPadre.zCaption = "Padre"
        Me.CodPadre.zColoreBlu = False
        Me.CodPadre.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.CodPadre.zLunLabel = 80
        Me.CodPadre.zMaiuscolo = False
        Me.CodPadre.zMaxDecimali = 5
        Me.CodPadre.zMaxLength = 30
        Me.CodPadre.zMultiLine = False
        Me.CodPadre.zNomeCampoField = "Prezzo"
        Me.CodPadre.zNumDecimali = 0
        Me.CodPadre.zPriorita = 0
        Me.CodPadre.zRsData = ""
        Me.CodPadre.zTipo = GetType(String)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(13, 109)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(305, 32)
        Me.Descrizione.TabIndex = 325
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione estesa"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Descrizione.zLunLabel = 80
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 255
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = "Descrizione"
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = ""
        Me.Descrizione.zTipo = GetType(String)
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(13, 85)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(134, 18)
        Me.Posi.TabIndex = 323
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posizione"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.MoltoPiccola
        Me.Posi.zLunLabel = 80
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = ""
        Me.Posi.zTipo = GetType(String)
        '
        'pModificare
        '
        Me.pModificare.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pModificare.ForeColor = System.Drawing.Color.Black
        Me.pModificare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pModificare.Location = New System.Drawing.Point(554, 385)
        Me.pModificare.Name = "pModificare"
        Me.pModificare.Size = New System.Drawing.Size(107, 21)
        Me.pModificare.TabIndex = 2
        Me.pModificare.Text = "Modificare/eliminare l'elemento FIGLIO"
        Me.pModificare.UseVisualStyleBackColor = True
        Me.pModificare.Visible = False
        Me.pModificare.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pModificare.zTred = False
        '
        'pInserire2
        '
        Me.pInserire2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pInserire2.ForeColor = System.Drawing.Color.Black
        Me.pInserire2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pInserire2.Location = New System.Drawing.Point(353, 405)
        Me.pInserire2.Name = "pInserire2"
        Me.pInserire2.Size = New System.Drawing.Size(336, 52)
        Me.pInserire2.TabIndex = 1
        Me.pInserire2.Text = "Inserire nuovo elemento facente parte di FIGLIO"
        Me.pInserire2.UseVisualStyleBackColor = True
        Me.pInserire2.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pInserire2.zTred = False
        '
        'pInserire1
        '
        Me.pInserire1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pInserire1.ForeColor = System.Drawing.Color.Black
        Me.pInserire1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pInserire1.Location = New System.Drawing.Point(356, 71)
        Me.pInserire1.Name = "pInserire1"
        Me.pInserire1.Size = New System.Drawing.Size(336, 54)
        Me.pInserire1.TabIndex = 0
        Me.pInserire1.Text = "Inserire nuovo elemento facente parte di Categorie"
        Me.pInserire1.UseVisualStyleBackColor = True
        Me.pInserire1.zTipo = BrariZa.Bottone.TipiBottone.Standard
        Me.pInserire1.zTred = False
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label100.Location = New System.Drawing.Point(137, 52)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(202, 13)
        Me.Label100.TabIndex = 4
        Me.Label100.Text = "Click per inserire o modificare le categorie"
        Me.Label100.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'pRefresh
        '
        Me.pRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pRefresh.ForeColor = System.Drawing.Color.Black
        Me.pRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pRefresh.Location = New System.Drawing.Point(244, 432)
        Me.pRefresh.Name = "pRefresh"
        Me.pRefresh.Size = New System.Drawing.Size(68, 22)
        Me.pRefresh.TabIndex = 5
        Me.pRefresh.Text = "refresh"
        Me.pRefresh.UseVisualStyleBackColor = True
        Me.pRefresh.zTipo = BrariZa.Bottone.TipiBottone.Mini
        Me.pRefresh.zTred = False
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.Label200.Location = New System.Drawing.Point(8, 46)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(72, 18)
        Me.Label200.TabIndex = 9
        Me.Label200.Text = "Categorie"
        Me.Label200.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(8, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(246, 30)
        Me.McHelp1.TabIndex = 101
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = ""
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = ""
        '
        'zCategorieMag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 486)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.pModificare)
        Me.Controls.Add(Me.FrameDati)
        Me.Controls.Add(Me.pInserire2)
        Me.Controls.Add(Me.Label200)
        Me.Controls.Add(Me.pInserire1)
        Me.Controls.Add(Me.pRefresh)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.TV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "zCategorieMag"
        Me.Text = "Tabella Categorie prodotti"
        Me.FrameDati.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents TV As System.Windows.Forms.TreeView
    Friend WithEvents FrameDati As BrariZa.Frame
    Friend WithEvents pModificare As BrariZa.Bottone
    Friend WithEvents pInserire2 As BrariZa.Bottone
    Friend WithEvents pInserire1 As BrariZa.Bottone
    Friend WithEvents CodPadre As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents CodFiglio As BrariZa.iDatiText
    Friend WithEvents pElimina As BrariZa.Bottone
    Friend WithEvents pConferma As BrariZa.Bottone
    Friend WithEvents ID As BrariZa.iDatiText
    Friend WithEvents Nuovo As BrariZa.iDatiText
    Friend WithEvents Label100 As BrariZa.Label
    Friend WithEvents pRefresh As BrariZa.Bottone
    Friend WithEvents pChiudi As BrariZa.Bottone
    Friend WithEvents Label200 As BrariZa.Label
    Friend WithEvents McHelp1 As BrariZa.McHelp
End Class
