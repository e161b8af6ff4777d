<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezQuantitaLotto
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
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.Rimanenza = New BrariZa.McTotali()
        Me.QuantitaDaScaricare = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.Location = New System.Drawing.Point(12, 75)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(220, 23)
        Me.Pconferma.TabIndex = 0
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'Rimanenza
        '
        Me.Rimanenza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Rimanenza.Location = New System.Drawing.Point(16, 12)
        Me.Rimanenza.Name = "Rimanenza"
        Me.Rimanenza.Size = New System.Drawing.Size(220, 20)
        Me.Rimanenza.TabIndex = 333
        Me.Rimanenza.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Rimanenza.zCaption = "Rimanenza"
        Me.Rimanenza.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Rimanenza.ZLarghezza = 220
        Me.Rimanenza.zMaschera = "#,###,##0.00"
        '
        'QuantitaDaScaricare
        '
        Me.QuantitaDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaDaScaricare.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.QuantitaDaScaricare.Location = New System.Drawing.Point(12, 42)
        Me.QuantitaDaScaricare.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.QuantitaDaScaricare.Name = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.Size = New System.Drawing.Size(220, 23)
        Me.QuantitaDaScaricare.TabIndex = 1
        Me.QuantitaDaScaricare.Value = ""
        Me.QuantitaDaScaricare.zAllineaDx = False
        Me.QuantitaDaScaricare.zCaption = "Quantita da scaricare"
        Me.QuantitaDaScaricare.zColoreBlu = False
        Me.QuantitaDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.QuantitaDaScaricare.zLunLabel = 145
        Me.QuantitaDaScaricare.zMaiuscolo = False
        Me.QuantitaDaScaricare.zMaxDecimali = -1
        Me.QuantitaDaScaricare.zMaxLength = 32767
        Me.QuantitaDaScaricare.zMultiLine = False
        Me.QuantitaDaScaricare.zNomeCampoField = Nothing
        Me.QuantitaDaScaricare.zNumDecimali = 2
        Me.QuantitaDaScaricare.zPriorita = 0
        Me.QuantitaDaScaricare.zRsData = ""
        Me.QuantitaDaScaricare.zTipo = GetType(Decimal)
        '
        'SelezQuantitaLotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(248, 105)
        Me.Controls.Add(Me.QuantitaDaScaricare)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.Rimanenza)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelezQuantitaLotto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scarico lotto"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents Rimanenza As BrariZa.McTotali
    Friend WithEvents QuantitaDaScaricare As BrariZa.iDatiText
End Class
