<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class McHelpFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(McHelpFrm))
        Me.Wb1 = New System.Windows.Forms.WebBrowser()
        Me.Group1 = New System.Windows.Forms.GroupBox()
        Me.Modifica = New System.Windows.Forms.Button()
        Me.EliminaPDFWord = New System.Windows.Forms.Button()
        Me.Label1 = New Label(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Avanti = New System.Windows.Forms.Button()
        Me.Indietro = New System.Windows.Forms.Button()
        Me.Trova = New System.Windows.Forms.Button()
        Me.Txt = New System.Windows.Forms.TextBox()
        Me.Stampa = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.Group1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Wb1
        '
        Me.Wb1.Location = New System.Drawing.Point(-1, 28)
        Me.Wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Wb1.Name = "Wb1"
        Me.Wb1.Size = New System.Drawing.Size(926, 542)
        Me.Wb1.TabIndex = 0
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.BtnRefresh)
        Me.Group1.Controls.Add(Me.Modifica)
        Me.Group1.Controls.Add(Me.EliminaPDFWord)
        Me.Group1.Controls.Add(Me.Label1)
        Me.Group1.Location = New System.Drawing.Point(12, 552)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(824, 18)
        Me.Group1.TabIndex = 1
        Me.Group1.TabStop = False
        '
        'Modifica
        '
        Me.Modifica.Location = New System.Drawing.Point(642, 0)
        Me.Modifica.Name = "Modifica"
        Me.Modifica.Size = New System.Drawing.Size(75, 23)
        Me.Modifica.TabIndex = 3
        Me.Modifica.Text = "Modifica"
        Me.Modifica.UseVisualStyleBackColor = True
        '
        'EliminaPDFWord
        '
        Me.EliminaPDFWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EliminaPDFWord.Location = New System.Drawing.Point(530, 0)
        Me.EliminaPDFWord.Name = "EliminaPDFWord"
        Me.EliminaPDFWord.Size = New System.Drawing.Size(89, 20)
        Me.EliminaPDFWord.TabIndex = 2
        Me.EliminaPDFWord.Text = "Elimina HTML"
        Me.EliminaPDFWord.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        Me.Label1.zDimensione = Varie.Dimensioni.Normale
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(247, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Avanti
        '
        Me.Avanti.Location = New System.Drawing.Point(80, 0)
        Me.Avanti.Name = "Avanti"
        Me.Avanti.Size = New System.Drawing.Size(75, 23)
        Me.Avanti.TabIndex = 3
        Me.Avanti.Text = "Avanti ->"
        Me.Avanti.UseVisualStyleBackColor = True
        '
        'Indietro
        '
        Me.Indietro.Location = New System.Drawing.Point(-1, 0)
        Me.Indietro.Name = "Indietro"
        Me.Indietro.Size = New System.Drawing.Size(75, 23)
        Me.Indietro.TabIndex = 4
        Me.Indietro.Text = "<- Indietro"
        Me.Indietro.UseVisualStyleBackColor = True
        '
        'Trova
        '
        Me.Trova.Location = New System.Drawing.Point(640, -1)
        Me.Trova.Name = "Trova"
        Me.Trova.Size = New System.Drawing.Size(75, 23)
        Me.Trova.TabIndex = 5
        Me.Trova.Text = "Trova"
        Me.Trova.UseVisualStyleBackColor = True
        '
        'Txt
        '
        Me.Txt.Location = New System.Drawing.Point(505, 1)
        Me.Txt.Name = "Txt"
        Me.Txt.Size = New System.Drawing.Size(137, 20)
        Me.Txt.TabIndex = 6
        '
        'Stampa
        '
        Me.Stampa.Location = New System.Drawing.Point(851, -1)
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Size = New System.Drawing.Size(75, 23)
        Me.Stampa.TabIndex = 7
        Me.Stampa.Text = "Stampa"
        Me.Stampa.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Location = New System.Drawing.Point(723, 0)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.BtnRefresh.TabIndex = 4
        Me.BtnRefresh.Text = "Refresh"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'McHelpFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(927, 571)
        Me.Controls.Add(Me.Stampa)
        Me.Controls.Add(Me.Txt)
        Me.Controls.Add(Me.Trova)
        Me.Controls.Add(Me.Indietro)
        Me.Controls.Add(Me.Avanti)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.Wb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "McHelpFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Istruzioni TalreDor"
        Me.TopMost = True
        Me.Group1.ResumeLayout(False)
        Me.Group1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents EliminaPDFWord As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Avanti As System.Windows.Forms.Button
    Friend WithEvents Indietro As System.Windows.Forms.Button
    Friend WithEvents Trova As System.Windows.Forms.Button
    Friend WithEvents Txt As System.Windows.Forms.TextBox
    Friend WithEvents Stampa As System.Windows.Forms.Button
    Friend WithEvents Modifica As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
End Class
