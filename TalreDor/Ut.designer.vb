<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ut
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ut))
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.P = New System.Windows.Forms.TextBox()
        Me.pConferma = New BrariZa.Bottone(Me.components)
        Me.Label2 = New BrariZa.Label(Me.components)
        Me.U = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(11, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 726
        Me.Label1.Text = "Password"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Eccezzioni_Piccolo_10_blackx
        '
        'P
        '
        Me.P.Location = New System.Drawing.Point(81, 41)
        Me.P.Name = "P"
        Me.P.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.P.Size = New System.Drawing.Size(84, 20)
        Me.P.TabIndex = 1
        '
        'pConferma
        '
        Me.pConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pConferma.ForeColor = System.Drawing.Color.Black
        Me.pConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pConferma.Location = New System.Drawing.Point(81, 78)
        Me.pConferma.Name = "pConferma"
        Me.pConferma.Size = New System.Drawing.Size(84, 26)
        Me.pConferma.TabIndex = 2
        Me.pConferma.Text = "Conferma"
        Me.pConferma.UseVisualStyleBackColor = True
        Me.pConferma.zTipo = BrariZa.Bottone.TipiBottone.Bnext
        Me.pConferma.zTred = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 728
        Me.Label2.Text = "Utente"
        Me.Label2.zDimensione = BrariZa.Varie.Dimensioni.Eccezzioni_Piccolo_10_blackx
        '
        'U
        '
        Me.U.Location = New System.Drawing.Point(81, 11)
        Me.U.Name = "U"
        Me.U.Size = New System.Drawing.Size(84, 20)
        Me.U.TabIndex = 0
        '
        'Ut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(201, 121)
        Me.Controls.Add(Me.U)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pConferma)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.P)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Utente e password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents P As System.Windows.Forms.TextBox
    Friend WithEvents pConferma As BrariZa.Bottone
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents U As System.Windows.Forms.TextBox
End Class
