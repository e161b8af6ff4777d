<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDesigner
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
        Dim DesignerSettings1 As FastReport.Design.DesignerSettings = New FastReport.Design.DesignerSettings
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDesigner))
        Dim DesignerRestrictions1 As FastReport.Design.DesignerRestrictions = New FastReport.Design.DesignerRestrictions
        Dim EmailSettings1 As FastReport.Export.Email.EmailSettings = New FastReport.Export.Email.EmailSettings
        Dim PreviewSettings1 As FastReport.PreviewSettings = New FastReport.PreviewSettings
        Dim ReportSettings1 As FastReport.ReportSettings = New FastReport.ReportSettings
        Me.Es1 = New FastReport.EnvironmentSettings()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Duplica = New System.Windows.Forms.Button()
        Me.LabelTipo = New System.Windows.Forms.Label()
        Me.Dc1 = New FastReport.Design.StandardDesigner.DesignerControl()
        Me.Panel1.SuspendLayout()
        CType(Me.Dc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DesignerSettings1
        '
        DesignerSettings1.ApplicationConnection = Nothing
        DesignerSettings1.DefaultFont = New System.Drawing.Font("Arial", 10.0!)
        DesignerSettings1.Icon = CType(resources.GetObject("DesignerSettings1.Icon"), System.Drawing.Icon)
        DesignerSettings1.Restrictions = DesignerRestrictions1
        DesignerSettings1.Text = ""
        Me.Es1.DesignerSettings = DesignerSettings1
        EmailSettings1.Address = ""
        EmailSettings1.Host = ""
        EmailSettings1.MessageTemplate = ""
        EmailSettings1.Name = ""
        EmailSettings1.Password = ""
        EmailSettings1.UserName = ""
        Me.Es1.EmailSettings = EmailSettings1
        PreviewSettings1.Icon = CType(resources.GetObject("PreviewSettings1.Icon"), System.Drawing.Icon)
        PreviewSettings1.Text = ""
        Me.Es1.PreviewSettings = PreviewSettings1
        ReportSettings1.DefaultLanguage = FastReport.Language.Vb
        ReportSettings1.ImageLocationRoot = Nothing
        Me.Es1.ReportSettings = ReportSettings1
        Me.Es1.UIStyle = CType(10, FastReport.Utils.UIStyle)
        Me.Es1.UseRibbonUI = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Duplica)
        Me.Panel1.Controls.Add(Me.LabelTipo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1494, 25)
        Me.Panel1.TabIndex = 22
        '
        'Duplica
        '
        Me.Duplica.Location = New System.Drawing.Point(520, -1)
        Me.Duplica.Name = "Duplica"
        Me.Duplica.Size = New System.Drawing.Size(70, 23)
        Me.Duplica.TabIndex = 31
        Me.Duplica.Text = "Duplica"
        Me.Duplica.UseVisualStyleBackColor = True
        '
        'LabelTipo
        '
        Me.LabelTipo.AutoSize = True
        Me.LabelTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTipo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.LabelTipo.Location = New System.Drawing.Point(3, 1)
        Me.LabelTipo.Name = "LabelTipo"
        Me.LabelTipo.Size = New System.Drawing.Size(80, 20)
        Me.LabelTipo.TabIndex = 27
        Me.LabelTipo.Text = "LabelTipo"
        Me.LabelTipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dc1
        '
        Me.Dc1.AskSave = True
        Me.Dc1.LayoutState = resources.GetString("Dc1.LayoutState")
        Me.Dc1.Location = New System.Drawing.Point(0, 25)
        Me.Dc1.Name = "Dc1"
        Me.Dc1.Size = New System.Drawing.Size(1494, 1020)
        Me.Dc1.TabIndex = 23
        '
        'FrmDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1494, 1045)
        Me.Controls.Add(Me.Dc1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmDesigner"
        Me.Text = ""
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Dc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Es1 As FastReport.EnvironmentSettings
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Duplica As System.Windows.Forms.Button
    Friend WithEvents LabelTipo As System.Windows.Forms.Label
    Friend WithEvents Dc1 As FastReport.Design.StandardDesigner.DesignerControl
End Class
