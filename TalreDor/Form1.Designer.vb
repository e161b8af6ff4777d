<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    'Non modificarla che nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AaData = New BrariZa.iDatiText()
        Me.DaData = New BrariZa.iDatiText()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GrigliaX1 = New BrariZa.GrigliaX()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GrigliaX2 = New BrariZa.GrigliaX()
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Label4 = New BrariZa.Label(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GrigliaX3 = New BrariZa.GrigliaX()
        Me.Label8 = New System.Windows.Forms.Label()
        PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AaData
        '
        Me.AaData.BackColor = System.Drawing.Color.Transparent
        Me.AaData.Location = New System.Drawing.Point(322, 31)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(170, 24)
        Me.AaData.TabIndex = 16
        Me.AaData.Value = ""
        Me.AaData.zAllineaDx = False
        Me.AaData.zCaption = "Alla data"
        Me.AaData.zColoreBlu = False
        Me.AaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.AaData.zLunLabel = 110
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
        'DaData
        '
        Me.DaData.BackColor = System.Drawing.Color.Transparent
        Me.DaData.Location = New System.Drawing.Point(122, 31)
        Me.DaData.Name = "DaData"
        Me.DaData.Size = New System.Drawing.Size(170, 24)
        Me.DaData.TabIndex = 15
        Me.DaData.Value = ""
        Me.DaData.zAllineaDx = False
        Me.DaData.zCaption = "Dalla data"
        Me.DaData.zColoreBlu = False
        Me.DaData.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.DaData.zLunLabel = 110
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 18)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Statistiche"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(517, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 30)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "refresh"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(15, 63)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1040, 509)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.GrigliaX1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1032, 480)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dettaglio scontrini"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.GrigliaX2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1032, 480)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Per aliquota IVA"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GrigliaX1
        '
        Me.GrigliaX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaX1.Location = New System.Drawing.Point(16, 16)
        Me.GrigliaX1.Name = "GrigliaX1"
        Me.GrigliaX1.Size = New System.Drawing.Size(743, 227)
        Me.GrigliaX1.TabIndex = 0
        Me.GrigliaX1.zAbilitaFiltra = False
        Me.GrigliaX1.zAdattaColonneAlTitolo = False
        Me.GrigliaX1.zAlternateColor = True
        Me.GrigliaX1.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaX1.zCaption = ""
        Me.GrigliaX1.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaX1.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaX1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaX1.zNomeCampoIngresso = Nothing
        Me.GrigliaX1.ZOrderBy = Nothing
        Me.GrigliaX1.zOrdineDescrescente = False
        Me.GrigliaX1.ZRecordSource = Nothing
        Me.GrigliaX1.zSpessoreBordo = 1
        Me.GrigliaX1.ZTabTemp = ""
        Me.GrigliaX1.zTred = False
        Me.GrigliaX1.zValoreIniziale = Nothing
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1032, 480)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "xxxxx"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TabControl2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1032, 480)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Statistiche per prodotto/servizio"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1032, 480)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Funzioni personalizzate"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GrigliaX2
        '
        Me.GrigliaX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaX2.Location = New System.Drawing.Point(24, 20)
        Me.GrigliaX2.Name = "GrigliaX2"
        Me.GrigliaX2.Size = New System.Drawing.Size(743, 141)
        Me.GrigliaX2.TabIndex = 1
        Me.GrigliaX2.zAbilitaFiltra = False
        Me.GrigliaX2.zAdattaColonneAlTitolo = False
        Me.GrigliaX2.zAlternateColor = True
        Me.GrigliaX2.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaX2.zCaption = ""
        Me.GrigliaX2.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaX2.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaX2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaX2.zNomeCampoIngresso = Nothing
        Me.GrigliaX2.ZOrderBy = Nothing
        Me.GrigliaX2.zOrdineDescrescente = False
        Me.GrigliaX2.ZRecordSource = Nothing
        Me.GrigliaX2.zSpessoreBordo = 1
        Me.GrigliaX2.ZTabTemp = ""
        Me.GrigliaX2.zTred = False
        Me.GrigliaX2.zValoreIniziale = Nothing
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(225, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Totale incassato"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(380, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Totale contanti"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(539, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Totale carta"
        Me.Label4.zDimensione = BrariZa.Varie.Dimensioni.Medio
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(13, 280)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(746, 65)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Qui scrivere qualche nota come ad esempio, ad esempio nelle tatistiche per prodot" & _
            "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non vengono cosiderati gli scontrini annullati in qu" & _
            "anto non esiste un collegamento con le righe"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(21, 301)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(746, 65)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Qui scrivere qualche nota come ad esempio, ad esempio nelle tatistiche per prodot" & _
            "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non vengono cosiderati gli scontrini annullati in qu" & _
            "anto non esiste un collegamento con le righe"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(44, 21)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(918, 424)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label7)
        Me.TabPage6.Controls.Add(Me.GrigliaX3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(910, 395)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Griglia"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label8)
        Me.TabPage7.Controls.Add(PictureBox1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(910, 395)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Grafico a barre"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(52, 289)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(746, 65)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Qui scrivere qualche nota come ad esempio, ad esempio nelle tatistiche per prodot" & _
            "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non vengono cosiderati gli scontrini annullati in qu" & _
            "anto non esiste un collegamento con le righe"
        '
        'GrigliaX3
        '
        Me.GrigliaX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaX3.Location = New System.Drawing.Point(55, 25)
        Me.GrigliaX3.Name = "GrigliaX3"
        Me.GrigliaX3.Size = New System.Drawing.Size(743, 227)
        Me.GrigliaX3.TabIndex = 5
        Me.GrigliaX3.zAbilitaFiltra = False
        Me.GrigliaX3.zAdattaColonneAlTitolo = False
        Me.GrigliaX3.zAlternateColor = True
        Me.GrigliaX3.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaX3.zCaption = ""
        Me.GrigliaX3.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaX3.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GrigliaX3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.GrigliaX3.zNomeCampoIngresso = Nothing
        Me.GrigliaX3.ZOrderBy = Nothing
        Me.GrigliaX3.zOrdineDescrescente = False
        Me.GrigliaX3.ZRecordSource = Nothing
        Me.GrigliaX3.zSpessoreBordo = 1
        Me.GrigliaX3.ZTabTemp = ""
        Me.GrigliaX3.zTred = False
        Me.GrigliaX3.zValoreIniziale = Nothing
        '
        'PictureBox1
        '
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        PictureBox1.Location = New System.Drawing.Point(38, 26)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(474, 238)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(35, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(746, 65)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Qui scrivere qualche nota come ad esempio, ad esempio nelle tatistiche per prodot" & _
            "to" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non vengono cosiderati gli scontrini annullati in qu" & _
            "anto non esiste un collegamento con le righe"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1296, 650)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.DaData)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents GrigliaX1 As BrariZa.GrigliaX
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GrigliaX2 As BrariZa.GrigliaX
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GrigliaX3 As BrariZa.GrigliaX
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
