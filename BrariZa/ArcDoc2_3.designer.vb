<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArcDoc
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Visto = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Visto
        '
        Me.Visto.BackColor = System.Drawing.Color.Transparent
        Me.Visto.Font = New System.Drawing.Font("Wingdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Visto.ForeColor = System.Drawing.Color.Red
        Me.Visto.Location = New System.Drawing.Point(109, 0)
        Me.Visto.Name = "Visto"
        Me.Visto.Size = New System.Drawing.Size(19, 19)
        Me.Visto.TabIndex = 0
        Me.Visto.Text = "ü"
        Me.Visto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArcDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = Global.BrariZa.My.Resources.Resources.Clips
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.Visto)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "ArcDoc"
        Me.Size = New System.Drawing.Size(128, 140)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Visto As System.Windows.Forms.Label

End Class
