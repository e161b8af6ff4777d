<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisCee
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Tw1 = New System.Windows.Forms.TreeView()
        Me.Cerca = New BrariZa.Bottone(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TestoDaCercare = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Tw1
        '
        Me.Tw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Tw1.Location = New System.Drawing.Point(12, 12)
        Me.Tw1.Name = "Tw1"
        Me.Tw1.Size = New System.Drawing.Size(539, 485)
        Me.Tw1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 506)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "cerca testo"
        '
        'TestoDaCercare
        '
        Me.TestoDaCercare.Location = New System.Drawing.Point(100, 505)
        Me.TestoDaCercare.Name = "TestoDaCercare"
        Me.TestoDaCercare.Size = New System.Drawing.Size(182, 22)
        Me.TestoDaCercare.TabIndex = 0
        '
        'Cerca
        '
        Me.Cerca.Location = New System.Drawing.Point(288, 503)
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Size = New System.Drawing.Size(75, 25)
        Me.Cerca.TabIndex = 3
        Me.Cerca.Text = "Cerca"
        Me.Cerca.UseVisualStyleBackColor = True
        Me.Cerca.zTipo = BrariZa.Bottone.TipiBottone.GenericoNormale
        '
        'VisCee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 535)
        Me.Controls.Add(Me.Tw1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TestoDaCercare)
        Me.Controls.Add(Me.Cerca)
        Me.Name = "VisCee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ricerca codici bilancio CEE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Tw1 As System.Windows.Forms.TreeView
    Friend WithEvents Cerca As BrariZa.Bottone
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestoDaCercare As System.Windows.Forms.TextBox
End Class
