<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBarcode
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
    'Non modificarla partendo dall'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBarcode))
        Me.PChiudi = New System.Windows.Forms.Button()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.LblUnitaMisura = New System.Windows.Forms.Label()
        Me.Barcode = New System.Windows.Forms.TextBox()
        Me.FrameImpostazioni = New BrariZa.Frame()
        Me.pSalvaImpostazioni = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.OptCodice = New System.Windows.Forms.RadioButton()
        Me.OptBarcode = New System.Windows.Forms.RadioButton()
        Me.GestLotti = New BrariZa.iDatiText()
        Me.ModificaQuantita = New BrariZa.iDatiText()
        Me.Lotto = New System.Windows.Forms.TextBox()
        Me.Quantita = New System.Windows.Forms.TextBox()
        Me.LbDescrizione = New System.Windows.Forms.Label()
        Me.FrameImpostazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.ForeColor = System.Drawing.Color.Blue
        Me.PChiudi.Location = New System.Drawing.Point(804, 134)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 31)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(3, 1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(31, 30)
        Me.McHelp1.TabIndex = 339
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.McHelp1.zFileDaAprire = "ScaricoDBlotti.aspx"
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.ForeColor = System.Drawing.Color.Blue
        Me.Pconferma.Location = New System.Drawing.Point(72, 108)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(161, 32)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'LblUnitaMisura
        '
        Me.LblUnitaMisura.BackColor = System.Drawing.Color.Transparent
        Me.LblUnitaMisura.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitaMisura.Location = New System.Drawing.Point(69, 74)
        Me.LblUnitaMisura.Name = "LblUnitaMisura"
        Me.LblUnitaMisura.Size = New System.Drawing.Size(75, 19)
        Me.LblUnitaMisura.TabIndex = 726
        Me.LblUnitaMisura.Text = "UM"
        Me.LblUnitaMisura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Barcode
        '
        Me.Barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Barcode.Location = New System.Drawing.Point(72, 38)
        Me.Barcode.Name = "Barcode"
        Me.Barcode.Size = New System.Drawing.Size(161, 26)
        Me.Barcode.TabIndex = 727
        Me.Barcode.Text = "Codice"
        '
        'FrameImpostazioni
        '
        Me.FrameImpostazioni.Controls.Add(Me.pSalvaImpostazioni)
        Me.FrameImpostazioni.Controls.Add(Me.Label1)
        Me.FrameImpostazioni.Controls.Add(Me.OptCodice)
        Me.FrameImpostazioni.Controls.Add(Me.OptBarcode)
        Me.FrameImpostazioni.Controls.Add(Me.GestLotti)
        Me.FrameImpostazioni.Controls.Add(Me.ModificaQuantita)
        Me.FrameImpostazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioni.Location = New System.Drawing.Point(591, 7)
        Me.FrameImpostazioni.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImpostazioni.Name = "FrameImpostazioni"
        Me.FrameImpostazioni.Size = New System.Drawing.Size(256, 120)
        Me.FrameImpostazioni.TabIndex = 728
        Me.FrameImpostazioni.zCaption = "Impostazioni"
        Me.FrameImpostazioni.zColore = System.Drawing.Color.Transparent
        Me.FrameImpostazioni.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.FrameImpostazioni.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioni.zSpessoreBordo = 1
        Me.FrameImpostazioni.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImpostazioni.zTred = False
        '
        'pSalvaImpostazioni
        '
        Me.pSalvaImpostazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSalvaImpostazioni.Location = New System.Drawing.Point(171, 72)
        Me.pSalvaImpostazioni.Name = "pSalvaImpostazioni"
        Me.pSalvaImpostazioni.Size = New System.Drawing.Size(76, 39)
        Me.pSalvaImpostazioni.TabIndex = 114
        Me.pSalvaImpostazioni.Text = "Salva impostazioni"
        Me.pSalvaImpostazioni.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 29)
        Me.Label1.TabIndex = 113
        Me.Label1.Text = "il codice a barre è stato inserito nel campo dell'archivio prodotti:"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'OptCodice
        '
        Me.OptCodice.AutoSize = True
        Me.OptCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCodice.Location = New System.Drawing.Point(100, 44)
        Me.OptCodice.Name = "OptCodice"
        Me.OptCodice.Size = New System.Drawing.Size(99, 17)
        Me.OptCodice.TabIndex = 112
        Me.OptCodice.TabStop = True
        Me.OptCodice.Text = "codice prodotto"
        Me.OptCodice.UseVisualStyleBackColor = True
        '
        'OptBarcode
        '
        Me.OptBarcode.AutoSize = True
        Me.OptBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBarcode.Location = New System.Drawing.Point(9, 43)
        Me.OptBarcode.Name = "OptBarcode"
        Me.OptBarcode.Size = New System.Drawing.Size(93, 17)
        Me.OptBarcode.TabIndex = 111
        Me.OptBarcode.TabStop = True
        Me.OptBarcode.Text = "codice a barre"
        Me.OptBarcode.UseVisualStyleBackColor = True
        '
        'GestLotti
        '
        Me.GestLotti.BackColor = System.Drawing.Color.Transparent
        Me.GestLotti.Location = New System.Drawing.Point(9, 84)
        Me.GestLotti.Name = "GestLotti"
        Me.GestLotti.Size = New System.Drawing.Size(144, 20)
        Me.GestLotti.TabIndex = 110
        Me.GestLotti.Value = ""
        Me.GestLotti.zAllineaDx = False
        Me.GestLotti.zCaption = "magazzino gestito a lotti"
        Me.GestLotti.zColoreBlu = False
        Me.GestLotti.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.GestLotti.zLunLabel = 75
        Me.GestLotti.zMaiuscolo = False
        Me.GestLotti.zMaxDecimali = -1
        Me.GestLotti.zMaxLength = 4
        Me.GestLotti.zMultiLine = False
        Me.GestLotti.zNomeCampoField = Nothing
        Me.GestLotti.zNumDecimali = 2
        Me.GestLotti.zPriorita = 0
        Me.GestLotti.zRsData = ""
        Me.GestLotti.zTipo = GetType(Boolean)
        '
        'ModificaQuantita
        '
        Me.ModificaQuantita.BackColor = System.Drawing.Color.Transparent
        Me.ModificaQuantita.Location = New System.Drawing.Point(9, 66)
        Me.ModificaQuantita.Name = "ModificaQuantita"
        Me.ModificaQuantita.Size = New System.Drawing.Size(144, 20)
        Me.ModificaQuantita.TabIndex = 109
        Me.ModificaQuantita.Value = ""
        Me.ModificaQuantita.zAllineaDx = False
        Me.ModificaQuantita.zCaption = "consenti modifica quantità"
        Me.ModificaQuantita.zColoreBlu = False
        Me.ModificaQuantita.zDimensione = BrariZa.Varie.Dimensioni.Grande
        Me.ModificaQuantita.zLunLabel = 75
        Me.ModificaQuantita.zMaiuscolo = False
        Me.ModificaQuantita.zMaxDecimali = -1
        Me.ModificaQuantita.zMaxLength = 4
        Me.ModificaQuantita.zMultiLine = False
        Me.ModificaQuantita.zNomeCampoField = Nothing
        Me.ModificaQuantita.zNumDecimali = 2
        Me.ModificaQuantita.zPriorita = 0
        Me.ModificaQuantita.zRsData = ""
        Me.ModificaQuantita.zTipo = GetType(Boolean)
        '
        'Lotto
        '
        Me.Lotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lotto.Location = New System.Drawing.Point(72, 7)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(161, 26)
        Me.Lotto.TabIndex = 729
        Me.Lotto.Text = "Lotto"
        '
        'Quantita
        '
        Me.Quantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Quantita.Location = New System.Drawing.Point(150, 70)
        Me.Quantita.Name = "Quantita"
        Me.Quantita.Size = New System.Drawing.Size(83, 26)
        Me.Quantita.TabIndex = 730
        Me.Quantita.Text = "Quantità"
        '
        'LbDescrizione
        '
        Me.LbDescrizione.BackColor = System.Drawing.Color.Transparent
        Me.LbDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbDescrizione.Location = New System.Drawing.Point(239, 19)
        Me.LbDescrizione.Name = "LbDescrizione"
        Me.LbDescrizione.Size = New System.Drawing.Size(345, 70)
        Me.LbDescrizione.TabIndex = 731
        Me.LbDescrizione.Text = "LbDescrizione"
        Me.LbDescrizione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(860, 168)
        Me.Controls.Add(Me.LbDescrizione)
        Me.Controls.Add(Me.Quantita)
        Me.Controls.Add(Me.Lotto)
        Me.Controls.Add(Me.FrameImpostazioni)
        Me.Controls.Add(Me.Barcode)
        Me.Controls.Add(Me.PChiudi)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.LblUnitaMisura)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBarcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserimento righe da lettore barcode"
        Me.FrameImpostazioni.ResumeLayout(False)
        Me.FrameImpostazioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents LblUnitaMisura As System.Windows.Forms.Label
    Friend WithEvents Barcode As System.Windows.Forms.TextBox
    Friend WithEvents FrameImpostazioni As BrariZa.Frame
    Friend WithEvents pSalvaImpostazioni As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents OptCodice As System.Windows.Forms.RadioButton
    Friend WithEvents OptBarcode As System.Windows.Forms.RadioButton
    Friend WithEvents GestLotti As BrariZa.iDatiText
    Friend WithEvents ModificaQuantita As BrariZa.iDatiText
    Friend WithEvents Lotto As System.Windows.Forms.TextBox
    Friend WithEvents Quantita As System.Windows.Forms.TextBox
    Friend WithEvents LbDescrizione As System.Windows.Forms.Label
End Class
