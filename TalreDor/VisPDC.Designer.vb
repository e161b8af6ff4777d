<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisPDC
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
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisPDC))
        Me.Tw1 = New System.Windows.Forms.TreeView()
        Me.Cerca = New BrariZa.Bottone(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TestoDaCercare = New System.Windows.Forms.TextBox()
        Me.NoCliFor = New System.Windows.Forms.CheckBox()
        Me.NoContiRiep = New System.Windows.Forms.CheckBox()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.CollegCee = New System.Windows.Forms.CheckBox()
        Me.EspandiTutto = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Tw1
        '
        Me.Tw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tw1.Location = New System.Drawing.Point(12, 34)
        Me.Tw1.Name = "Tw1"
        Me.Tw1.Size = New System.Drawing.Size(539, 469)
        Me.Tw1.TabIndex = 1
        '
        'Cerca
        '
        Me.Cerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Cerca.ForeColor = System.Drawing.Color.Black
        Me.Cerca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cerca.Location = New System.Drawing.Point(288, 505)
        Me.Cerca.Name = "Cerca"
        Me.Cerca.Size = New System.Drawing.Size(75, 23)
        Me.Cerca.TabIndex = 62
        Me.Cerca.Text = "Cerca"
        Me.Cerca.UseVisualStyleBackColor = True
        Me.Cerca.zTipo = BrariZa.Bottone.TipiBottone.OK
        Me.Cerca.zTred = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 506)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 16)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "cerca testo"
        '
        'TestoDaCercare
        '
        Me.TestoDaCercare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TestoDaCercare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestoDaCercare.Location = New System.Drawing.Point(100, 505)
        Me.TestoDaCercare.Name = "TestoDaCercare"
        Me.TestoDaCercare.Size = New System.Drawing.Size(182, 22)
        Me.TestoDaCercare.TabIndex = 0
        '
        'NoCliFor
        '
        Me.NoCliFor.AutoSize = True
        Me.NoCliFor.Enabled = False
        Me.NoCliFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoCliFor.Location = New System.Drawing.Point(454, 1)
        Me.NoCliFor.Name = "NoCliFor"
        Me.NoCliFor.Size = New System.Drawing.Size(61, 16)
        Me.NoCliFor.TabIndex = 68
        Me.NoCliFor.Text = "NoCliFor"
        Me.NoCliFor.UseVisualStyleBackColor = True
        Me.NoCliFor.Visible = False
        '
        'NoContiRiep
        '
        Me.NoContiRiep.AutoSize = True
        Me.NoContiRiep.Enabled = False
        Me.NoContiRiep.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoContiRiep.Location = New System.Drawing.Point(474, 1)
        Me.NoContiRiep.Name = "NoContiRiep"
        Me.NoContiRiep.Size = New System.Drawing.Size(77, 16)
        Me.NoContiRiep.TabIndex = 69
        Me.NoContiRiep.Text = "NoContiRiep"
        Me.NoContiRiep.UseVisualStyleBackColor = True
        Me.NoContiRiep.Visible = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(12, 1)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(179, 30)
        Me.McHelp1.TabIndex = 70
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Clicca quì per istruzioni sulla ricerca conti"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.H90x90
        Me.McHelp1.zFileDaAprire = ""
        '
        'CollegCee
        '
        Me.CollegCee.AutoSize = True
        Me.CollegCee.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CollegCee.Location = New System.Drawing.Point(442, 15)
        Me.CollegCee.Name = "CollegCee"
        Me.CollegCee.Size = New System.Drawing.Size(109, 16)
        Me.CollegCee.TabIndex = 71
        Me.CollegCee.Text = "collegamenti bilancio"
        Me.CollegCee.UseVisualStyleBackColor = True
        '
        'EspandiTutto
        '
        Me.EspandiTutto.AutoSize = True
        Me.EspandiTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EspandiTutto.Location = New System.Drawing.Point(327, 15)
        Me.EspandiTutto.Name = "EspandiTutto"
        Me.EspandiTutto.Size = New System.Drawing.Size(87, 17)
        Me.EspandiTutto.TabIndex = 72
        Me.EspandiTutto.Text = "espandi tutto"
        Me.EspandiTutto.UseVisualStyleBackColor = True
        '
        'VisPDC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(564, 531)
        Me.Controls.Add(Me.EspandiTutto)
        Me.Controls.Add(Me.CollegCee)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.NoCliFor)
        Me.Controls.Add(Me.NoContiRiep)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Cerca)
        Me.Controls.Add(Me.Tw1)
        Me.Controls.Add(Me.TestoDaCercare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VisPDC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ricerca conti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Tw1 As System.Windows.Forms.TreeView
    Friend WithEvents Cerca As BrariZa.Bottone
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestoDaCercare As System.Windows.Forms.TextBox
    Friend WithEvents NoCliFor As System.Windows.Forms.CheckBox
    Friend WithEvents NoContiRiep As System.Windows.Forms.CheckBox
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents CollegCee As System.Windows.Forms.CheckBox
    Friend WithEvents EspandiTutto As System.Windows.Forms.CheckBox
End Class
