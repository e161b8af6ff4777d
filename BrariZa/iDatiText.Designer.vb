<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class iDatiText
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

    'Nota: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata tramite Progettazione Windows Form.  
    'Non modificarla tramite l'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.T1 = New System.Windows.Forms.TextBox
        Me.M1 = New System.Windows.Forms.MaskedTextBox
        Me.Ck1 = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(-3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'T1
        '
        Me.T1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.T1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.T1.Location = New System.Drawing.Point(81, 0)
        Me.T1.Name = "T1"
        Me.T1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.T1.Size = New System.Drawing.Size(255, 20)
        Me.T1.TabIndex = 1
        '
        'M1
        '
        Me.M1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M1.Location = New System.Drawing.Point(81, 0)
        Me.M1.Mask = "00/00/00"
        Me.M1.Name = "M1"
        Me.M1.Size = New System.Drawing.Size(77, 20)
        Me.M1.TabIndex = 2
        Me.M1.ValidatingType = GetType(Date)
        Me.M1.Visible = False
        '
        'Ck1
        '
        Me.Ck1.BackColor = System.Drawing.Color.Transparent
        Me.Ck1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Ck1.Location = New System.Drawing.Point(0, 0)
        Me.Ck1.Name = "Ck1"
        Me.Ck1.Size = New System.Drawing.Size(90, 20)
        Me.Ck1.TabIndex = 3
        Me.Ck1.Text = "Ck1"
        Me.Ck1.UseVisualStyleBackColor = False
        '
        'iDatiText
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.M1)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Ck1)
        Me.Name = "iDatiText"
        Me.Size = New System.Drawing.Size(338, 23)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T1 As System.Windows.Forms.TextBox
    Friend WithEvents M1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Ck1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
