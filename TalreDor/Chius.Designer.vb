<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Chius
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
        Me.McHelp1 = New BrariZa.McHelp()
        Me.EsercizioContabileX = New BrariZa.RtCombo()
        Me.LabelEsercizi = New BrariZa.LabelMultiLine()
        Me.pChiusEconomici = New BrariZa.Bottone(Me.components)
        Me.pAperturaProvvisoria = New BrariZa.Bottone(Me.components)
        Me.pChiusAperDefinitiva = New BrariZa.Bottone(Me.components)
        Me.SuspendLayout()
        'McHelp1
        Me.McHelp1.Location = New System.Drawing.Point(20, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(420, 30)
        Me.McHelp1.TabIndex = 0
        Me.McHelp1.zCaption = "Clicca quì per istruzioni"
        Me.McHelp1.zFileDaAprire = "ChiusureAperture-McHelp.html"
        'EsercizioContabileX
        Me.EsercizioContabileX.Location = New System.Drawing.Point(20, 50)
        Me.EsercizioContabileX.Name = "EsercizioContabileX"
        Me.EsercizioContabileX.Size = New System.Drawing.Size(420, 24)
        Me.EsercizioContabileX.TabIndex = 1
        Me.EsercizioContabileX.zCaption = "Esercizio contabile da chiudere"
        Me.EsercizioContabileX.zLunLabel = 200
        Me.EsercizioContabileX.zRecordSource = "select * from esercizicontabili order by dal"
        Me.EsercizioContabileX.zT1Invisible = False
        'LabelEsercizi
        Me.LabelEsercizi.Location = New System.Drawing.Point(20, 80)
        Me.LabelEsercizi.Name = "LabelEsercizi"
        Me.LabelEsercizi.Size = New System.Drawing.Size(620, 40)
        Me.LabelEsercizi.TabIndex = 2
        Me.LabelEsercizi.zText = ""
        'pChiusEconomici
        Me.pChiusEconomici.Location = New System.Drawing.Point(20, 130)
        Me.pChiusEconomici.Name = "pChiusEconomici"
        Me.pChiusEconomici.Size = New System.Drawing.Size(620, 36)
        Me.pChiusEconomici.TabIndex = 3
        Me.pChiusEconomici.Text = "1) Rilevamento utile esercizio e chiusura conto economico"
        Me.pChiusEconomici.zTipo = BrariZa.Bottone.TipiBottone.GenericoGrande
        'pAperturaProvvisoria
        Me.pAperturaProvvisoria.Location = New System.Drawing.Point(20, 175)
        Me.pAperturaProvvisoria.Name = "pAperturaProvvisoria"
        Me.pAperturaProvvisoria.Size = New System.Drawing.Size(620, 36)
        Me.pAperturaProvvisoria.TabIndex = 4
        Me.pAperturaProvvisoria.Text = "2) Apertura provvisoria conti patrimoniali"
        Me.pAperturaProvvisoria.zTipo = BrariZa.Bottone.TipiBottone.GenericoGrande
        'pChiusAperDefinitiva
        Me.pChiusAperDefinitiva.Location = New System.Drawing.Point(20, 220)
        Me.pChiusAperDefinitiva.Name = "pChiusAperDefinitiva"
        Me.pChiusAperDefinitiva.Size = New System.Drawing.Size(620, 36)
        Me.pChiusAperDefinitiva.TabIndex = 5
        Me.pChiusAperDefinitiva.Text = "3) Chiusura ed apertura definitiva conti patrimoniali"
        Me.pChiusAperDefinitiva.zTipo = BrariZa.Bottone.TipiBottone.GenericoGrande
        '
        'Chius
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 275)
        Me.Name = "Chius"
        Me.Text = "Scritture automatiche di chiusura e apertura esercizio contabile"
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.EsercizioContabileX)
        Me.Controls.Add(Me.LabelEsercizi)
        Me.Controls.Add(Me.pChiusEconomici)
        Me.Controls.Add(Me.pAperturaProvvisoria)
        Me.Controls.Add(Me.pChiusAperDefinitiva)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents EsercizioContabileX As BrariZa.RtCombo
    Friend WithEvents LabelEsercizi As BrariZa.LabelMultiLine
    Friend WithEvents pChiusEconomici As BrariZa.Bottone
    Friend WithEvents pAperturaProvvisoria As BrariZa.Bottone
    Friend WithEvents pChiusAperDefinitiva As BrariZa.Bottone
End Class
