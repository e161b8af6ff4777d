<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRisconti_RegistrazioniIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRisconti_RegistrazioniIva))
        Me.LabelCostoDed = New BrariZa.Label(Me.components)
        Me.Pcalcola = New System.Windows.Forms.Button()
        Me.ImportoR1 = New BrariZa.iDatiText()
        Me.ImportoR2 = New BrariZa.iDatiText()
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.PChiudi = New System.Windows.Forms.Button()
        Me.dal = New BrariZa.iDatiText()
        Me.Aal = New BrariZa.iDatiText()
        Me.Importo = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'LabelCostoDed
        '
        Me.LabelCostoDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelCostoDed.Location = New System.Drawing.Point(11, 38)
        Me.LabelCostoDed.Name = "LabelCostoDed"
        Me.LabelCostoDed.Size = New System.Drawing.Size(260, 19)
        Me.LabelCostoDed.TabIndex = 321
        Me.LabelCostoDed.Text = "inserire il periodo di validità dell'importo"
        Me.LabelCostoDed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCostoDed.zDimensione = BrariZa.Varie.Dimensioni.Medium
        '
        'Pcalcola
        '
        Me.Pcalcola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pcalcola.Location = New System.Drawing.Point(214, 64)
        Me.Pcalcola.Name = "Pcalcola"
        Me.Pcalcola.Size = New System.Drawing.Size(85, 27)
        Me.Pcalcola.TabIndex = 323
        Me.Pcalcola.Text = "calcola"
        Me.Pcalcola.UseVisualStyleBackColor = True
        '
        'ImportoR1
        '
        Me.ImportoR1.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR1.Location = New System.Drawing.Point(18, 99)
        Me.ImportoR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR1.Name = "ImportoR1"
        Me.ImportoR1.Size = New System.Drawing.Size(281, 24)
        Me.ImportoR1.TabIndex = 329
        Me.ImportoR1.Value = ""
        Me.ImportoR1.zAllineaDx = False
        Me.ImportoR1.zCaption = "importo di competenza XXXX"
        Me.ImportoR1.zColoreBlu = False
        Me.ImportoR1.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ImportoR1.zLunLabel = 200
        Me.ImportoR1.zMaiuscolo = False
        Me.ImportoR1.zMaxDecimali = -1
        Me.ImportoR1.zMaxLength = 32767
        Me.ImportoR1.zMultiLine = False
        Me.ImportoR1.zNomeCampoField = Nothing
        Me.ImportoR1.zNumDecimali = 2
        Me.ImportoR1.zPriorita = 0
        Me.ImportoR1.zRsData = ""
        Me.ImportoR1.zTipo = GetType(Decimal)
        '
        'ImportoR2
        '
        Me.ImportoR2.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR2.Location = New System.Drawing.Point(18, 128)
        Me.ImportoR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR2.Name = "ImportoR2"
        Me.ImportoR2.Size = New System.Drawing.Size(281, 24)
        Me.ImportoR2.TabIndex = 330
        Me.ImportoR2.Value = ""
        Me.ImportoR2.zAllineaDx = False
        Me.ImportoR2.zCaption = "importo di competenza YYYY"
        Me.ImportoR2.zColoreBlu = False
        Me.ImportoR2.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.ImportoR2.zLunLabel = 200
        Me.ImportoR2.zMaiuscolo = False
        Me.ImportoR2.zMaxDecimali = -1
        Me.ImportoR2.zMaxLength = 32767
        Me.ImportoR2.zMultiLine = False
        Me.ImportoR2.zNomeCampoField = Nothing
        Me.ImportoR2.zNumDecimali = 2
        Me.ImportoR2.zPriorita = 0
        Me.ImportoR2.zRsData = ""
        Me.ImportoR2.zTipo = GetType(Decimal)
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.Location = New System.Drawing.Point(214, 162)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(85, 27)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.Location = New System.Drawing.Point(274, 2)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 27)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'dal
        '
        Me.dal.BackColor = System.Drawing.Color.Transparent
        Me.dal.Location = New System.Drawing.Point(14, 64)
        Me.dal.Name = "dal"
        Me.dal.Size = New System.Drawing.Size(97, 23)
        Me.dal.TabIndex = 333
        Me.dal.Value = ""
        Me.dal.zAllineaDx = False
        Me.dal.zCaption = "dal"
        Me.dal.zColoreBlu = False
        Me.dal.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.dal.zLunLabel = 30
        Me.dal.zMaiuscolo = False
        Me.dal.zMaxDecimali = -1
        Me.dal.zMaxLength = 32767
        Me.dal.zMultiLine = False
        Me.dal.zNomeCampoField = Nothing
        Me.dal.zNumDecimali = 2
        Me.dal.zPriorita = 0
        Me.dal.zRsData = ""
        Me.dal.zTipo = GetType(Date)
        '
        'Aal
        '
        Me.Aal.BackColor = System.Drawing.Color.Transparent
        Me.Aal.Location = New System.Drawing.Point(117, 64)
        Me.Aal.Name = "Aal"
        Me.Aal.Size = New System.Drawing.Size(84, 23)
        Me.Aal.TabIndex = 334
        Me.Aal.Value = ""
        Me.Aal.zAllineaDx = False
        Me.Aal.zCaption = "al"
        Me.Aal.zColoreBlu = False
        Me.Aal.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Aal.zLunLabel = 20
        Me.Aal.zMaiuscolo = False
        Me.Aal.zMaxDecimali = -1
        Me.Aal.zMaxLength = 32767
        Me.Aal.zMultiLine = False
        Me.Aal.zNomeCampoField = Nothing
        Me.Aal.zNumDecimali = 2
        Me.Aal.zPriorita = 0
        Me.Aal.zRsData = ""
        Me.Aal.zTipo = GetType(Date)
        '
        'Importo
        '
        Me.Importo.BackColor = System.Drawing.Color.Transparent
        Me.Importo.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Importo.Location = New System.Drawing.Point(14, 7)
        Me.Importo.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Importo.Name = "Importo"
        Me.Importo.Size = New System.Drawing.Size(176, 24)
        Me.Importo.TabIndex = 335
        Me.Importo.Value = ""
        Me.Importo.zAllineaDx = False
        Me.Importo.zCaption = "Importo totale"
        Me.Importo.zColoreBlu = False
        Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Medium
        Me.Importo.zLunLabel = 100
        Me.Importo.zMaiuscolo = False
        Me.Importo.zMaxDecimali = -1
        Me.Importo.zMaxLength = 32767
        Me.Importo.zMultiLine = False
        Me.Importo.zNomeCampoField = Nothing
        Me.Importo.zNumDecimali = 2
        Me.Importo.zPriorita = 0
        Me.Importo.zRsData = ""
        Me.Importo.zTipo = GetType(Decimal)
        '
        'FrmRisconti_RegistrazioniIva
        '
        Me.AcceptButton = Me.Pcalcola
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(321, 198)
        Me.Controls.Add(Me.Importo)
        Me.Controls.Add(Me.Aal)
        Me.Controls.Add(Me.dal)
        Me.Controls.Add(Me.PChiudi)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.ImportoR2)
        Me.Controls.Add(Me.ImportoR1)
        Me.Controls.Add(Me.Pcalcola)
        Me.Controls.Add(Me.LabelCostoDed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRisconti_RegistrazioniIva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcolo risconti attivi o passivi"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelCostoDed As BrariZa.Label
    Friend WithEvents Pcalcola As System.Windows.Forms.Button
    Friend WithEvents ImportoR1 As BrariZa.iDatiText
    Friend WithEvents ImportoR2 As BrariZa.iDatiText
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents dal As BrariZa.iDatiText
    Friend WithEvents Aal As BrariZa.iDatiText
    Friend WithEvents Importo As BrariZa.iDatiText

End Class
