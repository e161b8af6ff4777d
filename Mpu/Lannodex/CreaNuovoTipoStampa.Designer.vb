Namespace Lannodex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreaNuovoTipoStampa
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GInte = New System.Windows.Forms.DataGridView()
        Me.INome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMaschera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMultilinea = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.INum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.GRighe = New System.Windows.Forms.DataGridView()
        Me.RNome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMaschera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMultilinea = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Bottone2 = New BrariZa.Bottone(Me.components)
        Me.Bottone1 = New BrariZa.Bottone(Me.components)
        Me.Label3 = New BrariZa.Label(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.TipoStampa = New BrariZa.iDatiText()
        CType(Me.GInte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GInte
        '
        Me.GInte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GInte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.INome, Me.IMaschera, Me.IMultilinea, Me.INum})
        Me.GInte.Location = New System.Drawing.Point(13, 73)
        Me.GInte.Name = "GInte"
        Me.GInte.RowHeadersWidth = 25
        Me.GInte.Size = New System.Drawing.Size(647, 246)
        Me.GInte.TabIndex = 2
        '
        'INome
        '
        Me.INome.HeaderText = "Nome"
        Me.INome.Name = "INome"
        Me.INome.Width = 130
        '
        'IMaschera
        '
        Me.IMaschera.HeaderText = "Maschera"
        Me.IMaschera.Name = "IMaschera"
        Me.IMaschera.Width = 300
        '
        'IMultilinea
        '
        Me.IMultilinea.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IMultilinea.DefaultCellStyle = DataGridViewCellStyle13
        Me.IMultilinea.HeaderText = "Multilinea"
        Me.IMultilinea.Name = "IMultilinea"
        Me.IMultilinea.Width = 57
        '
        'INum
        '
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = "0"
        Me.INum.DefaultCellStyle = DataGridViewCellStyle14
        Me.INum.HeaderText = "Num"
        Me.INum.Name = "INum"
        Me.INum.Width = 60
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(585, 625)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(75, 23)
        Me.Conferma.TabIndex = 7
        Me.Conferma.Text = "Conferma"
        Me.Conferma.UseVisualStyleBackColor = True
        '
        'GRighe
        '
        Me.GRighe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRighe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RNome, Me.RMaschera, Me.RMultilinea, Me.RNum})
        Me.GRighe.Location = New System.Drawing.Point(12, 366)
        Me.GRighe.Name = "GRighe"
        Me.GRighe.Size = New System.Drawing.Size(648, 253)
        Me.GRighe.TabIndex = 8
        '
        'RNome
        '
        Me.RNome.HeaderText = "Nome"
        Me.RNome.Name = "RNome"
        Me.RNome.Width = 130
        '
        'RMaschera
        '
        Me.RMaschera.HeaderText = "Maschera"
        Me.RMaschera.Name = "RMaschera"
        Me.RMaschera.Width = 300
        '
        'RMultilinea
        '
        Me.RMultilinea.HeaderText = "Multilinea"
        Me.RMultilinea.Name = "RMultilinea"
        Me.RMultilinea.Width = 57
        '
        'RNum
        '
        DataGridViewCellStyle15.Format = "N0"
        DataGridViewCellStyle15.NullValue = "0"
        Me.RNum.DefaultCellStyle = DataGridViewCellStyle15
        Me.RNum.HeaderText = "Num"
        Me.RNum.Name = "RNum"
        Me.RNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RNum.Width = 60
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(234, 625)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Esporta in clipboard"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Bottone2
        '
        Me.Bottone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Bottone2.ForeColor = System.Drawing.Color.Black
        Me.Bottone2.Location = New System.Drawing.Point(540, 339)
        Me.Bottone2.Name = "Bottone2"
        Me.Bottone2.Size = New System.Drawing.Size(120, 24)
        Me.Bottone2.TabIndex = 10
        Me.Bottone2.Text = "Importa tabella"
        Me.Bottone2.UseVisualStyleBackColor = True
        Me.Bottone2.zTipo = BrariZa.Bottone.TipiBottone.Excel
        '
        'Bottone1
        '
        Me.Bottone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Bottone1.ForeColor = System.Drawing.Color.Black
        Me.Bottone1.Location = New System.Drawing.Point(540, 46)
        Me.Bottone1.Name = "Bottone1"
        Me.Bottone1.Size = New System.Drawing.Size(120, 24)
        Me.Bottone1.TabIndex = 9
        Me.Bottone1.Text = "Importa tabella"
        Me.Bottone1.UseVisualStyleBackColor = True
        Me.Bottone1.zTipo = BrariZa.Bottone.TipiBottone.Excel
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(12, 343)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Righe"
        Me.Label3.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(12, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Intestazione"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(299, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Modello Standard"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'TipoStampa
        '
        Me.TipoStampa.BackColor = System.Drawing.Color.Transparent
        Me.TipoStampa.Enabled = False
        Me.TipoStampa.Location = New System.Drawing.Point(13, 13)
        Me.TipoStampa.Name = "TipoStampa"
        Me.TipoStampa.Size = New System.Drawing.Size(279, 23)
        Me.TipoStampa.TabIndex = 0
        Me.TipoStampa.Value = ""
        Me.TipoStampa.zAllineaDx = False
        Me.TipoStampa.zCaption = "Tipo stampa"
        Me.TipoStampa.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TipoStampa.zLunLabel = 100
        Me.TipoStampa.zMaiuscolo = False
        Me.TipoStampa.zMaxLength = 32767
        Me.TipoStampa.zMultiLine = False
        Me.TipoStampa.zNomeCampoField = Nothing
        Me.TipoStampa.zNumDecimali = 2
        Me.TipoStampa.zPriorita = 0
        Me.TipoStampa.zRsData = ""
        Me.TipoStampa.zTipo = GetType(String)
        '
        'CreaNuovoTipoStampa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 651)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Bottone2)
        Me.Controls.Add(Me.Bottone1)
        Me.Controls.Add(Me.GRighe)
        Me.Controls.Add(Me.Conferma)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GInte)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TipoStampa)
        Me.Name = "CreaNuovoTipoStampa"
        Me.Text = "CreaNuovoTipoStampa"
        CType(Me.GInte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TipoStampa As BrariZa.iDatiText
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents GInte As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents INome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMaschera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMultilinea As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents INum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GRighe As System.Windows.Forms.DataGridView
    Friend WithEvents RNome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RMaschera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RMultilinea As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents RNum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Bottone1 As BrariZa.Bottone
    Friend WithEvents Bottone2 As BrariZa.Bottone
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
