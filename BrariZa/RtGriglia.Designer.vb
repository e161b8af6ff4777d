<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RtGriglia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RtGriglia))
        Me.G1 = New BrariZa.GrigliaX()
        Me.SuspendLayout()
        '
        'G1
        '
        Me.G1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.G1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.Location = New System.Drawing.Point(0, 0)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(837, 429)
        Me.G1.TabIndex = 0
        Me.G1.zAbilitaFiltra = False
        Me.G1.zAdattaColonneAlTitolo = False
        Me.G1.zAlternateColor = True
        Me.G1.zBackColorCells = System.Drawing.Color.White
        Me.G1.zCaption = ""
        Me.G1.zColoreLabel = System.Drawing.Color.Blue
        Me.G1.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.G1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.G1.zNomeCampoIngresso = Nothing
        Me.G1.ZOrderBy = Nothing
        Me.G1.zOrdineDescrescente = False
        Me.G1.ZRecordSource = Nothing
        Me.G1.zSpessoreBordo = 1
        Me.G1.ZTabTemp = ""
        Me.G1.zTred = False
        Me.G1.zValoreIniziale = Nothing
        '
        'RtGriglia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 429)
        Me.Controls.Add(Me.G1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 250)
        Me.Name = "RtGriglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RtGriglia"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents G1 As BrariZa.GrigliaX
End Class
