<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImpostazioniUtenti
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

    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents McHelp1 As BrariZa.McHelp

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImpostazioniUtenti))
        Me.McHelp1 = New BrariZa.McHelp()
        Me.FrameRiga = New BrariZa.Frame()
        Me.T = New BrariZa.Rt()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Password2 = New System.Windows.Forms.TextBox()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.P = New BrariZa.iDatiText()
        Me.U = New BrariZa.iDatiText()
        Me.pChiudiRiga = New System.Windows.Forms.Button()
        Me.pEliminaRiga = New BrariZa.Bottone(Me.components)
        Me.pConfermaRiga = New BrariZa.Bottone(Me.components)
        Me.pNuovaRigaDB = New System.Windows.Forms.Button()
        Me.GrigliaRighe = New BrariZa.GrigliaX()
        Me.FrameRiga.SuspendLayout()
        Me.SuspendLayout()
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(4, 1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(32, 30)
        Me.McHelp1.TabIndex = 129
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = ""
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.McHelp1.zFileDaAprire = ""
        '
        'FrameRiga
        '
        Me.FrameRiga.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRiga.Controls.Add(Me.T)
        Me.FrameRiga.Controls.Add(Me.Label2)
        Me.FrameRiga.Controls.Add(Me.Label1)
        Me.FrameRiga.Controls.Add(Me.Password2)
        Me.FrameRiga.Controls.Add(Me.Password)
        Me.FrameRiga.Controls.Add(Me.P)
        Me.FrameRiga.Controls.Add(Me.U)
        Me.FrameRiga.Controls.Add(Me.pChiudiRiga)
        Me.FrameRiga.Controls.Add(Me.pEliminaRiga)
        Me.FrameRiga.Controls.Add(Me.pConfermaRiga)
        Me.FrameRiga.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrameRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiga.Location = New System.Drawing.Point(412, 48)
        Me.FrameRiga.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRiga.Name = "FrameRiga"
        Me.FrameRiga.Size = New System.Drawing.Size(256, 201)
        Me.FrameRiga.TabIndex = 332
        Me.FrameRiga.Visible = False
        Me.FrameRiga.zCaption = "aggiungi/modifica utente"
        Me.FrameRiga.zColore = System.Drawing.Color.Transparent
        Me.FrameRiga.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRiga.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRiga.zSpessoreBordo = 1
        Me.FrameRiga.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRiga.zTred = False
        '
        'T
        '
        Me.T.BackColor = System.Drawing.Color.Transparent
        Me.T.Location = New System.Drawing.Point(13, 104)
        Me.T.Name = "T"
        Me.T.Size = New System.Drawing.Size(236, 23)
        Me.T.TabIndex = 3
        Me.T.Value = ""
        Me.T.zAllineaDx = False
        Me.T.zCaption = "Permessi"
        Me.T.zColoreBlu = False
        Me.T.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.T.zEsceAncheSeNonEsiste = False
        Me.T.zEventoBinocolo = False
        Me.T.zINIfile = ""
        Me.T.zLunCod = 30
        Me.T.zLunLabel = 70
        Me.T.zMaiuscolo = True
        Me.T.zMaxLength = 32767
        Me.T.zNomeCampoDescr = "descrizione"
        Me.T.zNomeCampoDescr1 = ""
        Me.T.zNomeCampoField = ""
        Me.T.zNomeCampoIngresso = "Cod"
        Me.T.zObbligatorio = False
        Me.T.zOrderBy = "cod"
        Me.T.zOrdineDescrescente = False
        Me.T.zPriorita = 0
        Me.T.zRecordSource = "Select * from TipiUtenti"
        Me.T.zRsData = "TaRigheDB"
        Me.T.zSt = Nothing
        Me.T.zTipo = GetType(String)
        Me.T.zTitolo = "Ricerca tipo pagamento"
        Me.T.zTrePt = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(11, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 48)
        Me.Label2.TabIndex = 724
        Me.Label2.Text = "Ripeti password"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(10, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 723
        Me.Label1.Text = "Password"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Password2
        '
        Me.Password2.Location = New System.Drawing.Point(80, 76)
        Me.Password2.Name = "Password2"
        Me.Password2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password2.Size = New System.Drawing.Size(84, 22)
        Me.Password2.TabIndex = 2
        Me.Password2.Text = "Password2"
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(80, 48)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(84, 22)
        Me.Password.TabIndex = 1
        Me.Password.Text = "Password"
        '
        'P
        '
        Me.P.BackColor = System.Drawing.Color.Transparent
        Me.P.Location = New System.Drawing.Point(169, 164)
        Me.P.Name = "P"
        Me.P.Size = New System.Drawing.Size(138, 23)
        Me.P.TabIndex = 716
        Me.P.Value = ""
        Me.P.Visible = False
        Me.P.zAllineaDx = False
        Me.P.zCaption = "Password"
        Me.P.zColoreBlu = False
        Me.P.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.P.zLunLabel = 70
        Me.P.zMaiuscolo = False
        Me.P.zMaxDecimali = 5
        Me.P.zMaxLength = 32767
        Me.P.zMultiLine = False
        Me.P.zNomeCampoField = ""
        Me.P.zNumDecimali = 0
        Me.P.zPriorita = 0
        Me.P.zRsData = "TaRigheDB"
        Me.P.zTipo = GetType(String)
        '
        'U
        '
        Me.U.BackColor = System.Drawing.Color.Transparent
        Me.U.Location = New System.Drawing.Point(11, 19)
        Me.U.Name = "U"
        Me.U.Size = New System.Drawing.Size(153, 23)
        Me.U.TabIndex = 0
        Me.U.Value = ""
        Me.U.zAllineaDx = False
        Me.U.zCaption = "Utente"
        Me.U.zColoreBlu = False
        Me.U.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.U.zLunLabel = 70
        Me.U.zMaiuscolo = False
        Me.U.zMaxDecimali = 5
        Me.U.zMaxLength = 32767
        Me.U.zMultiLine = False
        Me.U.zNomeCampoField = ""
        Me.U.zNumDecimali = 0
        Me.U.zPriorita = 0
        Me.U.zRsData = "TaRigheDB"
        Me.U.zTipo = GetType(String)
        '
        'pChiudiRiga
        '
        Me.pChiudiRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pChiudiRiga.ForeColor = System.Drawing.Color.Blue
        Me.pChiudiRiga.Location = New System.Drawing.Point(229, 13)
        Me.pChiudiRiga.Name = "pChiudiRiga"
        Me.pChiudiRiga.Size = New System.Drawing.Size(20, 19)
        Me.pChiudiRiga.TabIndex = 714
        Me.pChiudiRiga.Text = "X"
        Me.pChiudiRiga.UseVisualStyleBackColor = True
        '
        'pEliminaRiga
        '
        Me.pEliminaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRiga.Location = New System.Drawing.Point(8, 164)
        Me.pEliminaRiga.Name = "pEliminaRiga"
        Me.pEliminaRiga.Size = New System.Drawing.Size(138, 23)
        Me.pEliminaRiga.TabIndex = 5
        Me.pEliminaRiga.Text = "Elimina utente"
        Me.pEliminaRiga.UseVisualStyleBackColor = True
        Me.pEliminaRiga.zTipo = BrariZa.Bottone.TipiBottone.Elimina
        Me.pEliminaRiga.zTred = False
        '
        'pConfermaRiga
        '
        Me.pConfermaRiga.AutoSize = True
        Me.pConfermaRiga.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pConfermaRiga.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pConfermaRiga.ForeColor = System.Drawing.Color.Blue
        Me.pConfermaRiga.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConfermaRiga.Location = New System.Drawing.Point(8, 131)
        Me.pConfermaRiga.Name = "pConfermaRiga"
        Me.pConfermaRiga.Size = New System.Drawing.Size(138, 27)
        Me.pConfermaRiga.TabIndex = 4
        Me.pConfermaRiga.Text = "Conferma utente"
        Me.pConfermaRiga.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pConfermaRiga.UseVisualStyleBackColor = True
        Me.pConfermaRiga.zTipo = BrariZa.Bottone.TipiBottone.Salva
        Me.pConfermaRiga.zTred = False
        '
        'pNuovaRigaDB
        '
        Me.pNuovaRigaDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pNuovaRigaDB.ForeColor = System.Drawing.Color.Blue
        Me.pNuovaRigaDB.Location = New System.Drawing.Point(412, 62)
        Me.pNuovaRigaDB.Name = "pNuovaRigaDB"
        Me.pNuovaRigaDB.Size = New System.Drawing.Size(106, 43)
        Me.pNuovaRigaDB.TabIndex = 718
        Me.pNuovaRigaDB.Text = "Aggiungi utente"
        Me.pNuovaRigaDB.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pNuovaRigaDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pNuovaRigaDB.UseVisualStyleBackColor = True
        '
        'GrigliaRighe
        '
        Me.GrigliaRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.Location = New System.Drawing.Point(25, 48)
        Me.GrigliaRighe.Name = "GrigliaRighe"
        Me.GrigliaRighe.Size = New System.Drawing.Size(381, 187)
        Me.GrigliaRighe.TabIndex = 719
        Me.GrigliaRighe.zAbilitaFiltra = False
        Me.GrigliaRighe.zAdattaColonneAlTitolo = False
        Me.GrigliaRighe.zAlternateColor = False
        Me.GrigliaRighe.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighe.zCaption = "Utenti"
        Me.GrigliaRighe.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRighe.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zNomeCampoIngresso = Nothing
        Me.GrigliaRighe.ZOrderBy = Nothing
        Me.GrigliaRighe.zOrdineDescrescente = False
        Me.GrigliaRighe.ZRecordSource = Nothing
        Me.GrigliaRighe.zSpessoreBordo = 0
        Me.GrigliaRighe.ZTabTemp = ""
        Me.GrigliaRighe.zTred = False
        Me.GrigliaRighe.zValoreIniziale = Nothing
        '
        'ImpostazioniUtenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 268)
        Me.Controls.Add(Me.FrameRiga)
        Me.Controls.Add(Me.GrigliaRighe)
        Me.Controls.Add(Me.pNuovaRigaDB)
        Me.Controls.Add(Me.McHelp1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ImpostazioniUtenti"
        Me.Text = "Utenti e permessi"
        Me.FrameRiga.ResumeLayout(False)
        Me.FrameRiga.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameRiga As BrariZa.Frame
    Friend WithEvents U As BrariZa.iDatiText
    Friend WithEvents pChiudiRiga As System.Windows.Forms.Button
    Friend WithEvents pEliminaRiga As BrariZa.Bottone
    Friend WithEvents pConfermaRiga As BrariZa.Bottone
    Friend WithEvents P As BrariZa.iDatiText
    Friend WithEvents pNuovaRigaDB As System.Windows.Forms.Button
    Friend WithEvents GrigliaRighe As BrariZa.GrigliaX
    Friend WithEvents T As BrariZa.Rt
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents Password2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
End Class
