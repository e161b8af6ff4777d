<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLicenzeCespiti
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxTLicPDF = New System.Windows.Forms.TextBox()
        Me.ScadLicPDF = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LabelAcquista = New System.Windows.Forms.Label()
        Me.TxTLicServer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EliminaLicServer = New System.Windows.Forms.Button()
        Me.ScadLicServer = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxTPI = New System.Windows.Forms.TextBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScadLicStandard = New System.Windows.Forms.Label()
        Me.TxTLicStandard = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ScadLicCespiti = New System.Windows.Forms.Label()
        Me.TxTLicCespiti = New System.Windows.Forms.TextBox()
        Me.LblSnHd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxTLicPDF)
        Me.Panel1.Controls.Add(Me.ScadLicPDF)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.LabelAcquista)
        Me.Panel1.Controls.Add(Me.TxTLicServer)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.EliminaLicServer)
        Me.Panel1.Controls.Add(Me.ScadLicServer)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TxTPI)
        Me.Panel1.Controls.Add(Me.Conferma)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ScadLicStandard)
        Me.Panel1.Controls.Add(Me.TxTLicStandard)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.ScadLicCespiti)
        Me.Panel1.Controls.Add(Me.TxTLicCespiti)
        Me.Panel1.Location = New System.Drawing.Point(5, 42)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 310)
        Me.Panel1.TabIndex = 0
        '
        'TxTLicPDF
        '
        Me.TxTLicPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicPDF.Location = New System.Drawing.Point(263, 84)
        Me.TxTLicPDF.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicPDF.MaxLength = 22
        Me.TxTLicPDF.Name = "TxTLicPDF"
        Me.TxTLicPDF.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicPDF.TabIndex = 66
        Me.TxTLicPDF.Text = "TxTLicPDF"
        '
        'ScadLicPDF
        '
        Me.ScadLicPDF.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicPDF.Location = New System.Drawing.Point(447, 84)
        Me.ScadLicPDF.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicPDF.Name = "ScadLicPDF"
        Me.ScadLicPDF.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicPDF.TabIndex = 67
        Me.ScadLicPDF.Text = "ScadLicPDF"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(49, 84)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 20)
        Me.Label7.TabIndex = 65
        Me.Label7.Tag = ""
        Me.Label7.Text = "A2 - Esportazione in PDF"
        '
        'LabelAcquista
        '
        Me.LabelAcquista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelAcquista.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAcquista.ForeColor = System.Drawing.Color.Red
        Me.LabelAcquista.Location = New System.Drawing.Point(248, 241)
        Me.LabelAcquista.Name = "LabelAcquista"
        Me.LabelAcquista.Size = New System.Drawing.Size(219, 27)
        Me.LabelAcquista.TabIndex = 64
        Me.LabelAcquista.Text = "Registrati ed Acquista!"
        Me.LabelAcquista.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxTLicServer
        '
        Me.TxTLicServer.Location = New System.Drawing.Point(263, 109)
        Me.TxTLicServer.MaxLength = 20
        Me.TxTLicServer.Name = "TxTLicServer"
        Me.TxTLicServer.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicServer.TabIndex = 20
        Me.TxTLicServer.Text = "TxTLicServer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "numero licenza"
        '
        'EliminaLicServer
        '
        Me.EliminaLicServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EliminaLicServer.Location = New System.Drawing.Point(437, 108)
        Me.EliminaLicServer.Name = "EliminaLicServer"
        Me.EliminaLicServer.Size = New System.Drawing.Size(13, 23)
        Me.EliminaLicServer.TabIndex = 23
        Me.EliminaLicServer.Tag = "z"
        Me.EliminaLicServer.Text = "X"
        Me.EliminaLicServer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EliminaLicServer.UseVisualStyleBackColor = True
        '
        'ScadLicServer
        '
        Me.ScadLicServer.AutoSize = True
        Me.ScadLicServer.Location = New System.Drawing.Point(449, 112)
        Me.ScadLicServer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ScadLicServer.Name = "ScadLicServer"
        Me.ScadLicServer.Size = New System.Drawing.Size(97, 16)
        Me.ScadLicServer.TabIndex = 21
        Me.ScadLicServer.Text = "ScadLicServer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(49, 112)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "SE - Licenza Server"
        '
        'TxTPI
        '
        Me.TxTPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxTPI.Location = New System.Drawing.Point(314, 155)
        Me.TxTPI.MaxLength = 16
        Me.TxTPI.Name = "TxTPI"
        Me.TxTPI.Size = New System.Drawing.Size(137, 22)
        Me.TxTPI.TabIndex = 18
        '
        'Conferma
        '
        Me.Conferma.BackColor = System.Drawing.Color.PaleGreen
        Me.Conferma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Conferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conferma.Location = New System.Drawing.Point(262, 194)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(189, 44)
        Me.Conferma.TabIndex = 3
        Me.Conferma.Text = "Conferma licenze"
        Me.Conferma.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "inserisci qui la partita iva o il codice fiscale"
        '
        'ScadLicStandard
        '
        Me.ScadLicStandard.AutoSize = True
        Me.ScadLicStandard.Location = New System.Drawing.Point(444, 33)
        Me.ScadLicStandard.Margin = New System.Windows.Forms.Padding(3)
        Me.ScadLicStandard.Name = "ScadLicStandard"
        Me.ScadLicStandard.Size = New System.Drawing.Size(112, 16)
        Me.ScadLicStandard.TabIndex = 2
        Me.ScadLicStandard.Text = "ScadLicStandard"
        '
        'TxTLicStandard
        '
        Me.TxTLicStandard.Location = New System.Drawing.Point(262, 30)
        Me.TxTLicStandard.MaxLength = 22
        Me.TxTLicStandard.Name = "TxTLicStandard"
        Me.TxTLicStandard.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicStandard.TabIndex = 1
        Me.TxTLicStandard.Text = "TxTLicStandard"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = ""
        Me.Label4.Text = "M1 - Licenza d'uso"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(49, 59)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(208, 20)
        Me.Label12.TabIndex = 61
        Me.Label12.Tag = ""
        Me.Label12.Text = "A5 - Gestione cespiti"
        '
        'ScadLicCespiti
        '
        Me.ScadLicCespiti.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicCespiti.Location = New System.Drawing.Point(446, 60)
        Me.ScadLicCespiti.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicCespiti.Name = "ScadLicCespiti"
        Me.ScadLicCespiti.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicCespiti.TabIndex = 63
        Me.ScadLicCespiti.Text = "ScadLicCespiti"
        '
        'TxTLicCespiti
        '
        Me.TxTLicCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicCespiti.Location = New System.Drawing.Point(262, 60)
        Me.TxTLicCespiti.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicCespiti.MaxLength = 22
        Me.TxTLicCespiti.Name = "TxTLicCespiti"
        Me.TxTLicCespiti.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicCespiti.TabIndex = 62
        Me.TxTLicCespiti.Text = "TxTLicCespiti"
        '
        'LblSnHd
        '
        Me.LblSnHd.AutoSize = True
        Me.LblSnHd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblSnHd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSnHd.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblSnHd.Location = New System.Drawing.Point(364, 9)
        Me.LblSnHd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSnHd.Name = "LblSnHd"
        Me.LblSnHd.Size = New System.Drawing.Size(78, 20)
        Me.LblSnHd.TabIndex = 1
        Me.LblSnHd.Text = "LblSnHd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "numero seriale"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.GeneralCls.My.Resources.Resources.LogoGrande1
        Me.PictureBox1.Location = New System.Drawing.Point(5, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(158, 47)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.Location = New System.Drawing.Point(12, 283)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(584, 20)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "TalreDor permette la completa gestione dei tuoi cespiti ammortizzabili."
        '
        'FrmLicenzeCespiti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(619, 352)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblSnHd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FrmLicenzeCespiti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inserimento licenze"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ScadLicStandard As System.Windows.Forms.Label
    Friend WithEvents TxTLicStandard As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblSnHd As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxTPI As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicServer As System.Windows.Forms.Label
    Friend WithEvents TxTLicServer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents EliminaLicServer As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxTLicCespiti As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicCespiti As System.Windows.Forms.Label
    Friend WithEvents LabelAcquista As System.Windows.Forms.Label
    Friend WithEvents TxTLicPDF As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicPDF As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
