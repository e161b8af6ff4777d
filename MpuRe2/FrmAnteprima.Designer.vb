Imports FastReport.DevComponents.DotNetBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnteprima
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DesignerSettings2 As FastReport.Design.DesignerSettings = New FastReport.Design.DesignerSettings()
        Dim DesignerRestrictions2 As FastReport.Design.DesignerRestrictions = New FastReport.Design.DesignerRestrictions()
        Dim EmailSettings2 As FastReport.Export.Email.EmailSettings = New FastReport.Export.Email.EmailSettings()
        Dim PreviewSettings2 As FastReport.PreviewSettings = New FastReport.PreviewSettings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAnteprima))
        Dim ReportSettings2 As FastReport.ReportSettings = New FastReport.ReportSettings()
        Me.Pc1 = New FastReport.Preview.PreviewControl()
        Me.Modifica = New System.Windows.Forms.Button()
        Me.PrintNew = New System.Windows.Forms.Button()
        Me.EnvironmentSettings1 = New FastReport.EnvironmentSettings()
        Me.Wizard1 = New FastReport.DevComponents.DotNetBar.Wizard()
        Me.SuspendLayout()
        '
        'Pc1
        '
        Me.Pc1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Pc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pc1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Pc1.Location = New System.Drawing.Point(0, 0)
        Me.Pc1.Name = "Pc1"
        Me.Pc1.PageOffset = New System.Drawing.Point(10, 10)
        Me.Pc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pc1.Size = New System.Drawing.Size(1094, 721)
        Me.Pc1.TabIndex = 0
        '
        'Modifica
        '
        Me.Modifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Modifica.Location = New System.Drawing.Point(1019, 0)
        Me.Modifica.Name = "Modifica"
        Me.Modifica.Size = New System.Drawing.Size(75, 23)
        Me.Modifica.TabIndex = 1
        Me.Modifica.Text = "Modifica"
        Me.Modifica.UseVisualStyleBackColor = True
        '
        'PrintNew
        '
        Me.PrintNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintNew.Location = New System.Drawing.Point(900, 0)
        Me.PrintNew.Name = "PrintNew"
        Me.PrintNew.Size = New System.Drawing.Size(56, 23)
        Me.PrintNew.TabIndex = 1
        Me.PrintNew.Text = "Stampa"
        Me.PrintNew.UseVisualStyleBackColor = True
        '
        'EnvironmentSettings1
        '
        DesignerSettings2.ApplicationConnection = Nothing
        DesignerSettings2.DefaultFont = New System.Drawing.Font("Arial", 10.0!)
        DesignerSettings2.Icon = Nothing
        DesignerSettings2.Restrictions = DesignerRestrictions2
        DesignerSettings2.Text = ""
        Me.EnvironmentSettings1.DesignerSettings = DesignerSettings2
        EmailSettings2.Address = ""
        EmailSettings2.Host = ""
        EmailSettings2.MessageTemplate = ""
        EmailSettings2.Name = ""
        EmailSettings2.Password = ""
        EmailSettings2.UserName = ""
        Me.EnvironmentSettings1.EmailSettings = EmailSettings2
        PreviewSettings2.Icon = CType(resources.GetObject("PreviewSettings1.Icon"), System.Drawing.Icon)
        PreviewSettings2.Text = ""
        Me.EnvironmentSettings1.PreviewSettings = PreviewSettings2
        ReportSettings2.ImageLocationRoot = Nothing
        Me.EnvironmentSettings1.ReportSettings = ReportSettings2
        Me.EnvironmentSettings1.UIStyle = CType(10, FastReport.Utils.UIStyle)
        Me.EnvironmentSettings1.UseRibbonUI = False
        '
        'Wizard1
        '
        '
        '
        '
        Me.Wizard1.CancelButtonText = "Cancel"
        Me.Wizard1.FinishButtonTabIndex = 3
        '
        '
        '
        Me.Wizard1.FooterStyle.CornerType = FastReport.DevComponents.DotNetBar.eCornerType.Square
        Me.Wizard1.HeaderCaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.HeaderDescriptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wizard1.HeaderDescriptionIndent = 16
        '
        '
        '
        Me.Wizard1.HeaderStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Wizard1.HeaderStyle.BackColorGradientAngle = 90
        Me.Wizard1.HeaderStyle.BorderBottom = CType(6, FastReport.DevComponents.DotNetBar.eStyleBorderType)
        Me.Wizard1.HeaderStyle.BorderBottomWidth = 1
        Me.Wizard1.HeaderStyle.BorderColor = System.Drawing.SystemColors.Control
        Me.Wizard1.HeaderStyle.BorderLeftWidth = 1
        Me.Wizard1.HeaderStyle.BorderRightWidth = 1
        Me.Wizard1.HeaderStyle.BorderTopWidth = 1
        Me.Wizard1.HeaderStyle.CornerType = FastReport.DevComponents.DotNetBar.eCornerType.Square
        Me.Wizard1.HeaderStyle.TextAlignment = CType(1, FastReport.DevComponents.DotNetBar.eStyleTextAlignment)
        Me.Wizard1.HeaderStyle.TextColorSchemePart = CType(54, FastReport.DevComponents.DotNetBar.eColorSchemePart)
        Me.Wizard1.Location = New System.Drawing.Point(0, 0)
        Me.Wizard1.Name = "Wizard"
        Me.Wizard1.Size = New System.Drawing.Size(548, 375)
        Me.Wizard1.TabIndex = 0
        '
        'FrmAnteprima
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 721)
        Me.Controls.Add(Me.Modifica)
        Me.Controls.Add(Me.PrintNew)
        Me.Controls.Add(Me.Pc1)
        Me.Name = "FrmAnteprima"
        Me.Text = "FrmAnteprima"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pc1 As FastReport.Preview.PreviewControl
    Friend WithEvents Modifica As System.Windows.Forms.Button
    Friend WithEvents PrintNew As System.Windows.Forms.Button
    Friend WithEvents EnvironmentSettings1 As FastReport.EnvironmentSettings
    Private WithEvents Wizard1 As Wizard

End Class
