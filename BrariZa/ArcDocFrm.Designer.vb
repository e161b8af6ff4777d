<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArcDocFrm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Wb1 = New System.Windows.Forms.WebBrowser()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Pagine = New System.Windows.Forms.HScrollBar()
        Me.LabelPagine = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Visualizza = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LbTipoId = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Wb1
        '
        Me.Wb1.Location = New System.Drawing.Point(302, 28)
        Me.Wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Wb1.Name = "Wb1"
        Me.Wb1.Size = New System.Drawing.Size(442, 598)
        Me.Wb1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 173)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(275, 54)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Aggiungi da scanner"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 233)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(275, 54)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Aggiungi file PDF"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(12, 418)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(275, 28)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Elimina documento"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1.Location = New System.Drawing.Point(134, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 36)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Archiviazione ottica documenti"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(134, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 57)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "per allegare i documenti originali alle registrazioni che effettui con TalreDor"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.BrariZa.My.Resources.Resources.Clips
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(115, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(12, 384)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(275, 28)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Invia tramite Email"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Pagine
        '
        Me.Pagine.LargeChange = 1
        Me.Pagine.Location = New System.Drawing.Point(372, 637)
        Me.Pagine.Maximum = 0
        Me.Pagine.Name = "Pagine"
        Me.Pagine.Size = New System.Drawing.Size(125, 20)
        Me.Pagine.TabIndex = 8
        '
        'LabelPagine
        '
        Me.LabelPagine.AutoSize = True
        Me.LabelPagine.Location = New System.Drawing.Point(500, 641)
        Me.LabelPagine.Name = "LabelPagine"
        Me.LabelPagine.Size = New System.Drawing.Size(66, 13)
        Me.LabelPagine.TabIndex = 9
        Me.LabelPagine.Text = "LabelPagine"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(631, 637)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(113, 20)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "Elimina pagina"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(302, 641)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "scorri pagine"
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(133, 102)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(164, 40)
        Me.McHelp1.TabIndex = 11
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zDimensione = Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "ArcDoc-McHelp.html"
        '
        'Visualizza
        '
        Me.Visualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Visualizza.Location = New System.Drawing.Point(12, 350)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Size = New System.Drawing.Size(275, 28)
        Me.Visualizza.TabIndex = 13
        Me.Visualizza.Text = "Apri"
        Me.Visualizza.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(305, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Anteprima"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(458, 305)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 24)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Nessun allegato"
        '
        'LbTipoId
        '
        Me.LbTipoId.AutoSize = True
        Me.LbTipoId.Location = New System.Drawing.Point(571, 9)
        Me.LbTipoId.Name = "LbTipoId"
        Me.LbTipoId.Size = New System.Drawing.Size(49, 13)
        Me.LbTipoId.TabIndex = 16
        Me.LbTipoId.Text = "LbTipoId"
        Me.LbTipoId.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ArcDocFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 664)
        Me.Controls.Add(Me.LbTipoId)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Visualizza)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LabelPagine)
        Me.Controls.Add(Me.Pagine)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Wb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ArcDocFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Archiviazione ottica documenti"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Pagine As System.Windows.Forms.HScrollBar
    Friend WithEvents LabelPagine As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents McHelp1 As McHelp
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Visualizza As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LbTipoId As System.Windows.Forms.Label

End Class
