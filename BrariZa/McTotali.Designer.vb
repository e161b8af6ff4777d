<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class McTotali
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
        Me.Ldescr = New System.Windows.Forms.Label
        Me.Ltot = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Ldescr
        '
        Me.Ldescr.AutoSize = True
        Me.Ldescr.Location = New System.Drawing.Point(4, 0)
        Me.Ldescr.Name = "Ldescr"
        Me.Ldescr.Size = New System.Drawing.Size(39, 13)
        Me.Ldescr.TabIndex = 0
        Me.Ldescr.Text = "Ldescr"
        '
        'Ltot
        '
        Me.Ltot.Location = New System.Drawing.Point(131, 0)
        Me.Ltot.Name = "Ltot"
        Me.Ltot.Size = New System.Drawing.Size(25, 18)
        Me.Ltot.TabIndex = 1
        Me.Ltot.Text = "Ltot"
        Me.Ltot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'McTotali
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Ltot)
        Me.Controls.Add(Me.Ldescr)
        Me.Name = "McTotali"
        Me.Size = New System.Drawing.Size(181, 16)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ldescr As System.Windows.Forms.Label
    Friend WithEvents Ltot As System.Windows.Forms.Label

End Class
