<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoLicN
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelDettagli = New System.Windows.Forms.Label()
        Me.RiduciEspandiLicenza = New System.Windows.Forms.Label()
        Me.LabelLicenza = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelDettagli
        '
        Me.LabelDettagli.AutoSize = True
        Me.LabelDettagli.BackColor = System.Drawing.Color.Transparent
        Me.LabelDettagli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelDettagli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDettagli.ForeColor = System.Drawing.Color.Blue
        Me.LabelDettagli.Location = New System.Drawing.Point(355, 24)
        Me.LabelDettagli.Name = "LabelDettagli"
        Me.LabelDettagli.Size = New System.Drawing.Size(72, 15)
        Me.LabelDettagli.TabIndex = 94
        Me.LabelDettagli.Text = "vedi dettagli"
        '
        'RiduciEspandiLicenza
        '
        Me.RiduciEspandiLicenza.AutoSize = True
        Me.RiduciEspandiLicenza.BackColor = System.Drawing.Color.Transparent
        Me.RiduciEspandiLicenza.Font = New System.Drawing.Font("Wingdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RiduciEspandiLicenza.Location = New System.Drawing.Point(405, 7)
        Me.RiduciEspandiLicenza.Name = "RiduciEspandiLicenza"
        Me.RiduciEspandiLicenza.Size = New System.Drawing.Size(27, 21)
        Me.RiduciEspandiLicenza.TabIndex = 93
        Me.RiduciEspandiLicenza.Text = "Ú"
        '
        'LabelLicenza
        '
        Me.LabelLicenza.AutoSize = True
        Me.LabelLicenza.BackColor = System.Drawing.Color.Transparent
        Me.LabelLicenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenza.Location = New System.Drawing.Point(12, 9)
        Me.LabelLicenza.Name = "LabelLicenza"
        Me.LabelLicenza.Size = New System.Drawing.Size(261, 30)
        Me.LabelLicenza.TabIndex = 92
        Me.LabelLicenza.Text = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'InfoLicN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.LicenzaInProva
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.LabelDettagli)
        Me.Controls.Add(Me.RiduciEspandiLicenza)
        Me.Controls.Add(Me.LabelLicenza)
        Me.DoubleBuffered = True
        Me.Name = "InfoLicN"
        Me.Size = New System.Drawing.Size(430, 43)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelDettagli As System.Windows.Forms.Label
    Friend WithEvents RiduciEspandiLicenza As System.Windows.Forms.Label
    Friend WithEvents LabelLicenza As System.Windows.Forms.Label

End Class
