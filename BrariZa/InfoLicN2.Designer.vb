<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoLicN2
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
    'Può essere modificata in Progettazione Windows Form.  Non modificare con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Simbolo = New System.Windows.Forms.Label()
        Me.LabelLicenza = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Simbolo
        '
        Me.Simbolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Simbolo.AutoSize = True
        Me.Simbolo.BackColor = System.Drawing.Color.Transparent
        Me.Simbolo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Simbolo.Font = New System.Drawing.Font("Wingdings", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Simbolo.Location = New System.Drawing.Point(393, 10)
        Me.Simbolo.Name = "Simbolo"
        Me.Simbolo.Size = New System.Drawing.Size(34, 26)
        Me.Simbolo.TabIndex = 93
        Me.Simbolo.Text = "Ú"
        '
        'LabelLicenza
        '
        Me.LabelLicenza.BackColor = System.Drawing.Color.Transparent
        Me.LabelLicenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenza.Location = New System.Drawing.Point(14, 8)
        Me.LabelLicenza.Name = "LabelLicenza"
        Me.LabelLicenza.Size = New System.Drawing.Size(403, 408)
        Me.LabelLicenza.TabIndex = 92
        Me.LabelLicenza.Text = "label"
        '
        'InfoLicN2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.BordoPieno
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Simbolo)
        Me.Controls.Add(Me.LabelLicenza)
        Me.DoubleBuffered = True
        Me.Name = "InfoLicN2"
        Me.Size = New System.Drawing.Size(435, 134)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Simbolo As System.Windows.Forms.Label
    Friend WithEvents LabelLicenza As System.Windows.Forms.Label

End Class
