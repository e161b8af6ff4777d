<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Me.LabelTitolo = New System.Windows.Forms.Label()
        Me.LabelVersione = New System.Windows.Forms.Label()
        Me.LabelAttendere = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelTitolo
        '
        Me.LabelTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitolo.ForeColor = System.Drawing.Color.Blue
        Me.LabelTitolo.Location = New System.Drawing.Point(12, 30)
        Me.LabelTitolo.Name = "LabelTitolo"
        Me.LabelTitolo.Size = New System.Drawing.Size(396, 45)
        Me.LabelTitolo.TabIndex = 0
        Me.LabelTitolo.Text = "TalreDor"
        Me.LabelTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVersione
        '
        Me.LabelVersione.Location = New System.Drawing.Point(12, 80)
        Me.LabelVersione.Name = "LabelVersione"
        Me.LabelVersione.Size = New System.Drawing.Size(396, 20)
        Me.LabelVersione.TabIndex = 1
        Me.LabelVersione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAttendere
        '
        Me.LabelAttendere.Location = New System.Drawing.Point(12, 120)
        Me.LabelAttendere.Name = "LabelAttendere"
        Me.LabelAttendere.Size = New System.Drawing.Size(396, 20)
        Me.LabelAttendere.TabIndex = 2
        Me.LabelAttendere.Text = "caricamento in corso..."
        Me.LabelAttendere.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelTitolo)
        Me.Controls.Add(Me.LabelVersione)
        Me.Controls.Add(Me.LabelAttendere)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalreDor"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelTitolo As System.Windows.Forms.Label
    Friend WithEvents LabelVersione As System.Windows.Forms.Label
    Friend WithEvents LabelAttendere As System.Windows.Forms.Label
End Class
