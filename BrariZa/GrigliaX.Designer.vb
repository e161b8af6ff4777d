<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrigliaX
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.G1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.Eliminafiltro = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tCerca = New System.Windows.Forms.TextBox()
        Me.Tfiltra = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuDx = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuDxStampa = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P1.SuspendLayout()
        Me.MenuDx.SuspendLayout()
        Me.SuspendLayout()
        '
        'G1
        '
        Me.G1.AllowUserToAddRows = False
        Me.G1.AllowUserToDeleteRows = False
        Me.G1.AllowUserToOrderColumns = True
        Me.G1.AllowUserToResizeRows = False
        Me.G1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.G1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.G1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.G1.Location = New System.Drawing.Point(0, 0)
        Me.G1.Name = "G1"
        Me.G1.RowHeadersVisible = False
        Me.G1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G1.Size = New System.Drawing.Size(380, 153)
        Me.G1.TabIndex = 0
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
        'P1
        '
        Me.P1.BackColor = System.Drawing.SystemColors.Control
        Me.P1.Controls.Add(Me.Stampa)
        Me.P1.Controls.Add(Me.Eliminafiltro)
        Me.P1.Controls.Add(Me.Label2)
        Me.P1.Controls.Add(Me.Label3)
        Me.P1.Controls.Add(Me.tCerca)
        Me.P1.Controls.Add(Me.Tfiltra)
        Me.P1.Controls.Add(Me.Label1)
        Me.P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1.Location = New System.Drawing.Point(0, 198)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(681, 24)
        Me.P1.TabIndex = 1
        '
        'Stampa
        '
        Me.Stampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Stampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stampa.Location = New System.Drawing.Point(626, 3)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(52, 20)
        Me.Stampa.TabIndex = 6
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        Me.Stampa.Visible = False
        '
        'Eliminafiltro
        '
        Me.Eliminafiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eliminafiltro.Location = New System.Drawing.Point(357, 2)
        Me.Eliminafiltro.Name = "Eliminafiltro"
        Me.Eliminafiltro.Size = New System.Drawing.Size(66, 19)
        Me.Eliminafiltro.TabIndex = 5
        Me.Eliminafiltro.Text = "Elimina filtro"
        Me.Eliminafiltro.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(491, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Label3"
        '
        'tCerca
        '
        Me.tCerca.BackColor = System.Drawing.Color.LightYellow
        Me.tCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tCerca.Location = New System.Drawing.Point(523, 2)
        Me.tCerca.Name = "tCerca"
        Me.tCerca.Size = New System.Drawing.Size(84, 20)
        Me.tCerca.TabIndex = 3
        '
        'Tfiltra
        '
        Me.Tfiltra.BackColor = System.Drawing.Color.LightYellow
        Me.Tfiltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tfiltra.Location = New System.Drawing.Point(202, 2)
        Me.Tfiltra.Name = "Tfiltra"
        Me.Tfiltra.Size = New System.Drawing.Size(153, 20)
        Me.Tfiltra.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(98, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Filtra testo contenuto"
        '
        'MenuDx
        '
        Me.MenuDx.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDxStampa})
        Me.MenuDx.Name = "MenuDx"
        Me.MenuDx.Size = New System.Drawing.Size(115, 26)
        '
        'MenuDxStampa
        '
        Me.MenuDxStampa.Name = "MenuDxStampa"
        Me.MenuDxStampa.Size = New System.Drawing.Size(114, 22)
        Me.MenuDxStampa.Text = "Stampa"
        '
        'GrigliaX
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.G1)
        Me.Controls.Add(Me.P1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "GrigliaX"
        Me.Size = New System.Drawing.Size(743, 227)
        CType(Me.G1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.MenuDx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents G1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tCerca As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Eliminafiltro As System.Windows.Forms.Button
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents MenuDx As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuDxStampa As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Tfiltra As System.Windows.Forms.TextBox

End Class
