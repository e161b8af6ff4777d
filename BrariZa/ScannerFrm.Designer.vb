<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScannerFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScannerFrm))
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.DPI = New System.Windows.Forms.ComboBox()
        Me.Sorgenti = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Esci = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AddPagina = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Qualita = New System.Windows.Forms.HScrollBar()
        Me.Compressione = New System.Windows.Forms.HScrollBar()
        Me.Scandisci = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Zoom = New System.Windows.Forms.HScrollBar()
        Me.LabelZoom = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ApriImmagine = New System.Windows.Forms.Button()
        Me.LabelDimensione = New System.Windows.Forms.Label()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Bottone1 = New BrariZa.Bottone(Me.components)
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'P1
        '
        Me.P1.Location = New System.Drawing.Point(3, 3)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(793, 1122)
        Me.P1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P1.TabIndex = 0
        Me.P1.TabStop = False
        '
        'DPI
        '
        Me.DPI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DPI.FormattingEnabled = True
        Me.DPI.Location = New System.Drawing.Point(107, 201)
        Me.DPI.Name = "DPI"
        Me.DPI.Size = New System.Drawing.Size(104, 21)
        Me.DPI.TabIndex = 10
        '
        'Sorgenti
        '
        Me.Sorgenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sorgenti.FormattingEnabled = True
        Me.Sorgenti.Location = New System.Drawing.Point(81, 169)
        Me.Sorgenti.Name = "Sorgenti"
        Me.Sorgenti.Size = New System.Drawing.Size(163, 21)
        Me.Sorgenti.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Scanner"
        '
        'Esci
        '
        Me.Esci.Location = New System.Drawing.Point(42, 503)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(189, 23)
        Me.Esci.TabIndex = 20
        Me.Esci.Text = "Esci"
        Me.Esci.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(42, 357)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Compressione"
        Me.Label4.Visible = False
        '
        'AddPagina
        '
        Me.AddPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.AddPagina.Location = New System.Drawing.Point(42, 393)
        Me.AddPagina.Name = "AddPagina"
        Me.AddPagina.Size = New System.Drawing.Size(189, 43)
        Me.AddPagina.TabIndex = 19
        Me.AddPagina.Text = "Aggiungi l'immagine acquisita al documento"
        Me.AddPagina.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Qualità"
        '
        'Qualita
        '
        Me.Qualita.Location = New System.Drawing.Point(130, 329)
        Me.Qualita.Minimum = 10
        Me.Qualita.Name = "Qualita"
        Me.Qualita.Size = New System.Drawing.Size(104, 16)
        Me.Qualita.TabIndex = 15
        Me.Qualita.Value = 50
        '
        'Compressione
        '
        Me.Compressione.Location = New System.Drawing.Point(130, 354)
        Me.Compressione.Name = "Compressione"
        Me.Compressione.Size = New System.Drawing.Size(104, 16)
        Me.Compressione.TabIndex = 14
        Me.Compressione.Value = 50
        Me.Compressione.Visible = False
        '
        'Scandisci
        '
        Me.Scandisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scandisci.Location = New System.Drawing.Point(42, 273)
        Me.Scandisci.Name = "Scandisci"
        Me.Scandisci.Size = New System.Drawing.Size(192, 39)
        Me.Scandisci.TabIndex = 13
        Me.Scandisci.Text = "Scandisci"
        Me.Scandisci.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 209)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Risoluzione DPI"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.P1)
        Me.Panel1.Location = New System.Drawing.Point(250, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 597)
        Me.Panel1.TabIndex = 15
        '
        'Zoom
        '
        Me.Zoom.Location = New System.Drawing.Point(448, 615)
        Me.Zoom.Minimum = 1
        Me.Zoom.Name = "Zoom"
        Me.Zoom.Size = New System.Drawing.Size(104, 21)
        Me.Zoom.TabIndex = 16
        Me.Zoom.Value = 1
        '
        'LabelZoom
        '
        Me.LabelZoom.AutoSize = True
        Me.LabelZoom.Location = New System.Drawing.Point(367, 623)
        Me.LabelZoom.Name = "LabelZoom"
        Me.LabelZoom.Size = New System.Drawing.Size(34, 13)
        Me.LabelZoom.TabIndex = 17
        Me.LabelZoom.Text = "Zoom"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(238, 99)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'ApriImmagine
        '
        Me.ApriImmagine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApriImmagine.Location = New System.Drawing.Point(51, 563)
        Me.ApriImmagine.Name = "ApriImmagine"
        Me.ApriImmagine.Size = New System.Drawing.Size(169, 39)
        Me.ApriImmagine.TabIndex = 22
        Me.ApriImmagine.Text = "Apri immagine da file"
        Me.ApriImmagine.UseVisualStyleBackColor = True
        Me.ApriImmagine.Visible = False
        '
        'LabelDimensione
        '
        Me.LabelDimensione.AutoSize = True
        Me.LabelDimensione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDimensione.Location = New System.Drawing.Point(591, 623)
        Me.LabelDimensione.Name = "LabelDimensione"
        Me.LabelDimensione.Size = New System.Drawing.Size(132, 17)
        Me.LabelDimensione.TabIndex = 24
        Me.LabelDimensione.Text = "LabelDimensione"
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(9, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(235, 40)
        Me.McHelp1.TabIndex = 23
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "ArcDoc-McHelp.html#scanner"
        '
        'Bottone1
        '
        Me.Bottone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bottone1.ForeColor = System.Drawing.Color.Black
        Me.Bottone1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bottone1.Location = New System.Drawing.Point(6, 244)
        Me.Bottone1.Name = "Bottone1"
        Me.Bottone1.Size = New System.Drawing.Size(75, 23)
        Me.Bottone1.TabIndex = 25
        Me.Bottone1.Text = "Bottone1"
        Me.Bottone1.UseVisualStyleBackColor = True
        Me.Bottone1.Visible = False
        Me.Bottone1.zTipo = BrariZa.Bottone.TipiBottone.GenericoNormale
        Me.Bottone1.zTred = False
        '
        'ScannerFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 659)
        Me.Controls.Add(Me.Bottone1)
        Me.Controls.Add(Me.LabelDimensione)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ApriImmagine)
        Me.Controls.Add(Me.Qualita)
        Me.Controls.Add(Me.Scandisci)
        Me.Controls.Add(Me.Compressione)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Esci)
        Me.Controls.Add(Me.AddPagina)
        Me.Controls.Add(Me.LabelZoom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Zoom)
        Me.Controls.Add(Me.DPI)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Sorgenti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ScannerFrm"
        Me.Text = "ScannerFrm"
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents DPI As System.Windows.Forms.ComboBox
    Friend WithEvents Sorgenti As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Qualita As System.Windows.Forms.HScrollBar
    Friend WithEvents Compressione As System.Windows.Forms.HScrollBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Scandisci As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Zoom As System.Windows.Forms.HScrollBar
    Friend WithEvents LabelZoom As System.Windows.Forms.Label
    Friend WithEvents AddPagina As System.Windows.Forms.Button
    Friend WithEvents Esci As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ApriImmagine As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents LabelDimensione As System.Windows.Forms.Label
    Friend WithEvents Bottone1 As BrariZa.Bottone
End Class
