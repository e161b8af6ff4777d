<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCostoDed_RegistrazioniIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCostoDed_RegistrazioniIva))
        Me.PercCostoDed = New BrariZa.iDatiText()
        Me.LabelCostoDed = New BrariZa.Label(Me.components)
        Me.Pcalcola = New System.Windows.Forms.Button()
        Me.IvaInd = New BrariZa.McTotali()
        Me.Imponibile = New BrariZa.McTotali()
        Me.CostoTot = New BrariZa.McTotali()
        Me.ImportoR1 = New BrariZa.iDatiText()
        Me.ImportoR2 = New BrariZa.iDatiText()
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.PChiudi = New System.Windows.Forms.Button()
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.SuspendLayout()
        '
        'PercCostoDed
        '
        Me.PercCostoDed.BackColor = System.Drawing.Color.Transparent
        Me.PercCostoDed.Location = New System.Drawing.Point(146, 102)
        Me.PercCostoDed.Name = "PercCostoDed"
        Me.PercCostoDed.Size = New System.Drawing.Size(42, 23)
        Me.PercCostoDed.TabIndex = 320
        Me.PercCostoDed.Value = ""
        Me.PercCostoDed.zAllineaDx = False
        Me.PercCostoDed.zCaption = "% deducibilità costo"
        Me.PercCostoDed.zColoreBlu = False
        Me.PercCostoDed.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.PercCostoDed.zLunLabel = 0
        Me.PercCostoDed.zMaiuscolo = False
        Me.PercCostoDed.zMaxDecimali = -1
        Me.PercCostoDed.zMaxLength = 32767
        Me.PercCostoDed.zMultiLine = False
        Me.PercCostoDed.zNomeCampoField = Nothing
        Me.PercCostoDed.zNumDecimali = 2
        Me.PercCostoDed.zPriorita = 0
        Me.PercCostoDed.zRsData = ""
        Me.PercCostoDed.zTipo = GetType(Decimal)
        '
        'LabelCostoDed
        '
        Me.LabelCostoDed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LabelCostoDed.Location = New System.Drawing.Point(-2, 90)
        Me.LabelCostoDed.Name = "LabelCostoDed"
        Me.LabelCostoDed.Size = New System.Drawing.Size(145, 52)
        Me.LabelCostoDed.TabIndex = 321
        Me.LabelCostoDed.Text = "inserire percentuale di deducibilità costo"
        Me.LabelCostoDed.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelCostoDed.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'Pcalcola
        '
        Me.Pcalcola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pcalcola.Location = New System.Drawing.Point(194, 98)
        Me.Pcalcola.Name = "Pcalcola"
        Me.Pcalcola.Size = New System.Drawing.Size(64, 27)
        Me.Pcalcola.TabIndex = 323
        Me.Pcalcola.Text = "calcola"
        Me.Pcalcola.UseVisualStyleBackColor = True
        '
        'IvaInd
        '
        Me.IvaInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IvaInd.Location = New System.Drawing.Point(14, 38)
        Me.IvaInd.Name = "IvaInd"
        Me.IvaInd.Size = New System.Drawing.Size(176, 20)
        Me.IvaInd.TabIndex = 325
        Me.IvaInd.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.IvaInd.zCaption = "Iva non ded."
        Me.IvaInd.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.IvaInd.ZLarghezza = 0
        Me.IvaInd.zMaschera = "#,###,##0.00"
        '
        'Imponibile
        '
        Me.Imponibile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Imponibile.Location = New System.Drawing.Point(13, 12)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(177, 20)
        Me.Imponibile.TabIndex = 326
        Me.Imponibile.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Imponibile.zCaption = "Imponibile    "
        Me.Imponibile.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Imponibile.ZLarghezza = 0
        Me.Imponibile.zMaschera = "#,###,##0.00"
        '
        'CostoTot
        '
        Me.CostoTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CostoTot.Location = New System.Drawing.Point(12, 64)
        Me.CostoTot.Name = "CostoTot"
        Me.CostoTot.Size = New System.Drawing.Size(179, 20)
        Me.CostoTot.TabIndex = 328
        Me.CostoTot.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.CostoTot.zCaption = "Tot.              "
        Me.CostoTot.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CostoTot.ZLarghezza = 0
        Me.CostoTot.zMaschera = "#,###,##0.00"
        '
        'ImportoR1
        '
        Me.ImportoR1.BackColor = System.Drawing.Color.Transparent
        Me.ImportoR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ImportoR1.Location = New System.Drawing.Point(13, 149)
        Me.ImportoR1.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR1.Name = "ImportoR1"
        Me.ImportoR1.Size = New System.Drawing.Size(239, 24)
        Me.ImportoR1.TabIndex = 329
        Me.ImportoR1.Value = ""
        Me.ImportoR1.zAllineaDx = False
        Me.ImportoR1.zCaption = "importo deducibile"
        Me.ImportoR1.zColoreBlu = False
        Me.ImportoR1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImportoR1.zLunLabel = 150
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
        Me.ImportoR2.Location = New System.Drawing.Point(13, 177)
        Me.ImportoR2.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ImportoR2.Name = "ImportoR2"
        Me.ImportoR2.Size = New System.Drawing.Size(239, 24)
        Me.ImportoR2.TabIndex = 330
        Me.ImportoR2.Value = ""
        Me.ImportoR2.zAllineaDx = False
        Me.ImportoR2.zCaption = "importo non deducibile"
        Me.ImportoR2.zColoreBlu = False
        Me.ImportoR2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImportoR2.zLunLabel = 150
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
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.Location = New System.Drawing.Point(47, 211)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(177, 27)
        Me.Pconferma.TabIndex = 331
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'PChiudi
        '
        Me.PChiudi.AccessibleRole = System.Windows.Forms.AccessibleRole.Caret
        Me.PChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PChiudi.Location = New System.Drawing.Point(236, 5)
        Me.PChiudi.Name = "PChiudi"
        Me.PChiudi.Size = New System.Drawing.Size(44, 27)
        Me.PChiudi.TabIndex = 332
        Me.PChiudi.Text = "chiudi"
        Me.PChiudi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(33, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 23)
        Me.Label1.TabIndex = 333
        Me.Label1.Text = "FORM NON PIU' UTILIZZATO"
        Me.Label1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        '
        'FrmCostoDed_RegistrazioniIva
        '
        Me.AcceptButton = Me.Pcalcola
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 252)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PChiudi)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.ImportoR2)
        Me.Controls.Add(Me.ImportoR1)
        Me.Controls.Add(Me.CostoTot)
        Me.Controls.Add(Me.Imponibile)
        Me.Controls.Add(Me.IvaInd)
        Me.Controls.Add(Me.Pcalcola)
        Me.Controls.Add(Me.PercCostoDed)
        Me.Controls.Add(Me.LabelCostoDed)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCostoDed_RegistrazioniIva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calcolo costo non deducibile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PercCostoDed As BrariZa.iDatiText
    Friend WithEvents LabelCostoDed As BrariZa.Label
    Friend WithEvents Pcalcola As System.Windows.Forms.Button
    Friend WithEvents IvaInd As BrariZa.McTotali
    Friend WithEvents Imponibile As BrariZa.McTotali
    Friend WithEvents CostoTot As BrariZa.McTotali
    Friend WithEvents ImportoR1 As BrariZa.iDatiText
    Friend WithEvents ImportoR2 As BrariZa.iDatiText
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents PChiudi As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
End Class
