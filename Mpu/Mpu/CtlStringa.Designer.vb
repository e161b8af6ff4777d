Namespace Mpu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtlStringa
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mRidimensiona = New System.Windows.Forms.ToolStripMenuItem()
        Me.P1 = New System.Windows.Forms.PictureBox()
        Me.CMenu.SuspendLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMenu
        '
        Me.CMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mRidimensiona})
        Me.CMenu.Name = "CMenu"
        Me.CMenu.Size = New System.Drawing.Size(153, 48)
        '
        'mRidimensiona
        '
        Me.mRidimensiona.Name = "mRidimensiona"
        Me.mRidimensiona.Size = New System.Drawing.Size(183, 22)
        Me.mRidimensiona.Text = "Ridimensiona"
        '
        'P1
        '
        Me.P1.BackColor = System.Drawing.Color.White
        Me.P1.ContextMenuStrip = Me.CMenu
        Me.P1.Location = New System.Drawing.Point(88, 14)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(150, 25)
        Me.P1.TabIndex = 1
        Me.P1.TabStop = False
        '
        'CtlStringa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Red
        Me.Controls.Add(Me.P1)
        Me.Name = "CtlStringa"
        Me.Size = New System.Drawing.Size(302, 55)
        Me.CMenu.ResumeLayout(False)
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mRidimensiona As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P1 As System.Windows.Forms.PictureBox

End Class
End Namespace
