<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fabbisogni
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
        Me.DataInizioMovMag = New BrariZa.iDatiText()
        Me.AaData = New BrariZa.iDatiText()
        Me.CkEsplodoLivelli = New System.Windows.Forms.CheckBox()
        Me.pCalcola = New System.Windows.Forms.Button()
        Me.GrigliaFabbisogni = New System.Windows.Forms.DataGridView()
        CType(Me.GrigliaFabbisogni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'DataInizioMovMag
        Me.DataInizioMovMag.Location = New System.Drawing.Point(12, 12)
        Me.DataInizioMovMag.Name = "DataInizioMovMag"
        Me.DataInizioMovMag.Size = New System.Drawing.Size(260, 23)
        Me.DataInizioMovMag.TabIndex = 0
        Me.DataInizioMovMag.zCaption = "Giacenza: movimenti dal"
        Me.DataInizioMovMag.zLunLabel = 150
        Me.DataInizioMovMag.zTipo = GetType(Date)
        'AaData
        Me.AaData.Location = New System.Drawing.Point(280, 12)
        Me.AaData.Name = "AaData"
        Me.AaData.Size = New System.Drawing.Size(140, 23)
        Me.AaData.TabIndex = 1
        Me.AaData.zCaption = "al"
        Me.AaData.zLunLabel = 30
        Me.AaData.zTipo = GetType(Date)
        'CkEsplodoLivelli
        Me.CkEsplodoLivelli.Location = New System.Drawing.Point(12, 42)
        Me.CkEsplodoLivelli.Name = "CkEsplodoLivelli"
        Me.CkEsplodoLivelli.Size = New System.Drawing.Size(300, 20)
        Me.CkEsplodoLivelli.TabIndex = 2
        Me.CkEsplodoLivelli.Text = "esplodo tutti i livelli della distinta base"
        Me.CkEsplodoLivelli.UseVisualStyleBackColor = True
        'pCalcola
        Me.pCalcola.Location = New System.Drawing.Point(330, 40)
        Me.pCalcola.Name = "pCalcola"
        Me.pCalcola.Size = New System.Drawing.Size(160, 25)
        Me.pCalcola.TabIndex = 3
        Me.pCalcola.Text = "calcola fabbisogni"
        Me.pCalcola.UseVisualStyleBackColor = True
        'GrigliaFabbisogni
        Me.GrigliaFabbisogni.Location = New System.Drawing.Point(12, 72)
        Me.GrigliaFabbisogni.Name = "GrigliaFabbisogni"
        Me.GrigliaFabbisogni.Size = New System.Drawing.Size(860, 470)
        Me.GrigliaFabbisogni.TabIndex = 4
        Me.GrigliaFabbisogni.AllowUserToAddRows = False
        Me.GrigliaFabbisogni.AllowUserToDeleteRows = False
        Me.GrigliaFabbisogni.ReadOnly = True
        Me.GrigliaFabbisogni.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        '
        'Fabbisogni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 554)
        Me.Name = "Fabbisogni"
        Me.Text = "Calcolo fabbisogni da ordinato clienti con esplosione distinta base"
        Me.Controls.Add(Me.DataInizioMovMag)
        Me.Controls.Add(Me.AaData)
        Me.Controls.Add(Me.CkEsplodoLivelli)
        Me.Controls.Add(Me.pCalcola)
        Me.Controls.Add(Me.GrigliaFabbisogni)
        CType(Me.GrigliaFabbisogni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataInizioMovMag As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents CkEsplodoLivelli As System.Windows.Forms.CheckBox
    Friend WithEvents pCalcola As System.Windows.Forms.Button
    Friend WithEvents GrigliaFabbisogni As System.Windows.Forms.DataGridView
End Class
