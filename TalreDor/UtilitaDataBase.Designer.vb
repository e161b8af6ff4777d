<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UtilitaDataBase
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UtilitaDataBase))
        Me.SqlGriglia = New System.Windows.Forms.TextBox()
        Me.pVisualizzaGriglia = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.SqlDeleteUpdate = New System.Windows.Forms.TextBox()
        Me.OptDelete = New System.Windows.Forms.RadioButton()
        Me.OptUpdate = New System.Windows.Forms.RadioButton()
        Me.pEseguiSql = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AdattaColonne = New BrariZa.iDatiText()
        Me.TestoDaCopiare = New System.Windows.Forms.TextBox()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.PEsportaCsv = New System.Windows.Forms.Button()
        Me.G1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdSelezionato = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.NRecord = New BrariZa.Label(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SqlGriglia
        '
        Me.SqlGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SqlGriglia.Location = New System.Drawing.Point(6, 24)
        Me.SqlGriglia.Multiline = True
        Me.SqlGriglia.Name = "SqlGriglia"
        Me.SqlGriglia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SqlGriglia.Size = New System.Drawing.Size(586, 57)
        Me.SqlGriglia.TabIndex = 0
        '
        'pVisualizzaGriglia
        '
        Me.pVisualizzaGriglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizzaGriglia.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizzaGriglia.Location = New System.Drawing.Point(598, 26)
        Me.pVisualizzaGriglia.Name = "pVisualizzaGriglia"
        Me.pVisualizzaGriglia.Size = New System.Drawing.Size(94, 46)
        Me.pVisualizzaGriglia.TabIndex = 3
        Me.pVisualizzaGriglia.Text = "Visualizza griglia"
        Me.pVisualizzaGriglia.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(169, 95)
        Me.ListBox1.TabIndex = 9
        '
        'SqlDeleteUpdate
        '
        Me.SqlDeleteUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SqlDeleteUpdate.Location = New System.Drawing.Point(95, 554)
        Me.SqlDeleteUpdate.Multiline = True
        Me.SqlDeleteUpdate.Name = "SqlDeleteUpdate"
        Me.SqlDeleteUpdate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SqlDeleteUpdate.Size = New System.Drawing.Size(601, 59)
        Me.SqlDeleteUpdate.TabIndex = 10
        '
        'OptDelete
        '
        Me.OptDelete.AutoSize = True
        Me.OptDelete.Location = New System.Drawing.Point(33, 566)
        Me.OptDelete.Name = "OptDelete"
        Me.OptDelete.Size = New System.Drawing.Size(56, 17)
        Me.OptDelete.TabIndex = 12
        Me.OptDelete.TabStop = True
        Me.OptDelete.Text = "Delete"
        Me.OptDelete.UseVisualStyleBackColor = True
        '
        'OptUpdate
        '
        Me.OptUpdate.AutoSize = True
        Me.OptUpdate.Location = New System.Drawing.Point(33, 581)
        Me.OptUpdate.Name = "OptUpdate"
        Me.OptUpdate.Size = New System.Drawing.Size(60, 17)
        Me.OptUpdate.TabIndex = 13
        Me.OptUpdate.TabStop = True
        Me.OptUpdate.Text = "Update"
        Me.OptUpdate.UseVisualStyleBackColor = True
        '
        'pEseguiSql
        '
        Me.pEseguiSql.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEseguiSql.ForeColor = System.Drawing.Color.Blue
        Me.pEseguiSql.Location = New System.Drawing.Point(716, 560)
        Me.pEseguiSql.Name = "pEseguiSql"
        Me.pEseguiSql.Size = New System.Drawing.Size(94, 46)
        Me.pEseguiSql.TabIndex = 14
        Me.pEseguiSql.Text = "Esegui"
        Me.pEseguiSql.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.AdattaColonne)
        Me.Panel1.Controls.Add(Me.TestoDaCopiare)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pVisualizzaGriglia)
        Me.Panel1.Controls.Add(Me.SqlGriglia)
        Me.Panel1.Location = New System.Drawing.Point(351, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(707, 92)
        Me.Panel1.TabIndex = 16
        '
        'AdattaColonne
        '
        Me.AdattaColonne.BackColor = System.Drawing.Color.Transparent
        Me.AdattaColonne.Location = New System.Drawing.Point(603, 4)
        Me.AdattaColonne.Name = "AdattaColonne"
        Me.AdattaColonne.Size = New System.Drawing.Size(78, 18)
        Me.AdattaColonne.TabIndex = 8
        Me.AdattaColonne.Value = ""
        Me.AdattaColonne.zAllineaDx = False
        Me.AdattaColonne.zCaption = "AdattaColonne"
        Me.AdattaColonne.zColoreBlu = False
        Me.AdattaColonne.zDimensione = BrariZa.Varie.Dimensioni.MoltoStretto
        Me.AdattaColonne.zLunLabel = 100
        Me.AdattaColonne.zMaiuscolo = False
        Me.AdattaColonne.zMaxDecimali = -1
        Me.AdattaColonne.zMaxLength = 32767
        Me.AdattaColonne.zMultiLine = False
        Me.AdattaColonne.zNomeCampoField = Nothing
        Me.AdattaColonne.zNumDecimali = 2
        Me.AdattaColonne.zPriorita = 0
        Me.AdattaColonne.zRsData = ""
        Me.AdattaColonne.zTipo = GetType(Boolean)
        '
        'TestoDaCopiare
        '
        Me.TestoDaCopiare.Location = New System.Drawing.Point(509, 1)
        Me.TestoDaCopiare.Name = "TestoDaCopiare"
        Me.TestoDaCopiare.Size = New System.Drawing.Size(83, 20)
        Me.TestoDaCopiare.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Stringa Sql per griglia"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(187, 4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(158, 95)
        Me.ListBox2.TabIndex = 17
        '
        'PEsportaCsv
        '
        Me.PEsportaCsv.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEsportaCsv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PEsportaCsv.Location = New System.Drawing.Point(926, 518)
        Me.PEsportaCsv.Name = "PEsportaCsv"
        Me.PEsportaCsv.Size = New System.Drawing.Size(132, 22)
        Me.PEsportaCsv.TabIndex = 520
        Me.PEsportaCsv.Text = "esporta su file csv (xls)"
        Me.PEsportaCsv.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.PEsportaCsv.UseVisualStyleBackColor = True
        '
        'G1
        '
        Me.G1.AllowUserToAddRows = False
        Me.G1.AllowUserToDeleteRows = False
        Me.G1.AllowUserToOrderColumns = True
        Me.G1.AllowUserToResizeRows = False
        Me.G1.BackgroundColor = System.Drawing.Color.White
        Me.G1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.G1.Location = New System.Drawing.Point(12, 105)
        Me.G1.Name = "G1"
        Me.G1.RowHeadersVisible = False
        Me.G1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G1.Size = New System.Drawing.Size(1046, 407)
        Me.G1.TabIndex = 521
        Me.G1.TabStop = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1XXXXX"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2XXXXX"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3XXXXX"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4XXXXX"
        Me.Column4.Name = "Column4"
        '
        'IdSelezionato
        '
        Me.IdSelezionato.AutoSize = True
        Me.IdSelezionato.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.IdSelezionato.Location = New System.Drawing.Point(12, 516)
        Me.IdSelezionato.Name = "IdSelezionato"
        Me.IdSelezionato.Size = New System.Drawing.Size(93, 17)
        Me.IdSelezionato.TabIndex = 15
        Me.IdSelezionato.Text = "IdSelezionato"
        Me.IdSelezionato.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(30, 538)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 18)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Stringa Sql da eseguire "
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'NRecord
        '
        Me.NRecord.AutoSize = True
        Me.NRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.NRecord.Location = New System.Drawing.Point(140, 515)
        Me.NRecord.Name = "NRecord"
        Me.NRecord.Size = New System.Drawing.Size(64, 17)
        Me.NRecord.TabIndex = 522
        Me.NRecord.Text = "NRecord"
        Me.NRecord.zDimensione = BrariZa.Varie.Dimensioni.Grande
        '
        'UtilitaDataBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1067, 618)
        Me.Controls.Add(Me.NRecord)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.G1)
        Me.Controls.Add(Me.PEsportaCsv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.IdSelezionato)
        Me.Controls.Add(Me.pEseguiSql)
        Me.Controls.Add(Me.OptUpdate)
        Me.Controls.Add(Me.OptDelete)
        Me.Controls.Add(Me.SqlDeleteUpdate)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "UtilitaDataBase"
        Me.Text = "Utilita DataBase"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents SqlGriglia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents pVisualizzaGriglia As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents SqlDeleteUpdate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents OptDelete As System.Windows.Forms.RadioButton
    Friend WithEvents OptUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents pEseguiSql As System.Windows.Forms.Button
    Friend WithEvents IdSelezionato As BrariZa.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents PEsportaCsv As System.Windows.Forms.Button
    Friend WithEvents TestoDaCopiare As System.Windows.Forms.TextBox
    Friend WithEvents G1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdattaColonne As BrariZa.iDatiText
    Friend WithEvents NRecord As BrariZa.Label

End Class
