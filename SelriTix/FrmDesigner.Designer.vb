<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDesigner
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
    Private resources As System.ComponentModel.ComponentResourceManager

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.resources = New System.ComponentModel.ComponentResourceManager(GetType(FrmDesigner))
        Dim EmailSettings1 As FastReport.Export.Email.EmailSettings = New FastReport.Export.Email.EmailSettings()
        Dim PreviewSettings1 As FastReport.PreviewSettings = New FastReport.PreviewSettings()
        Dim ReportSettings1 As FastReport.ReportSettings = New FastReport.ReportSettings()
        Me.Es1 = New FastReport.EnvironmentSettings()
        Me.ComboModelli = New System.Windows.Forms.ComboBox()
        Me.LabelTipo = New System.Windows.Forms.Label()
        Me.BtnSdoppia = New System.Windows.Forms.Button()
        Me.ComboSdoppia = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Es1
        '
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
        '
        'ComboModelli
        '
        Me.ComboModelli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboModelli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboModelli.FormattingEnabled = True
        Me.ComboModelli.Location = New System.Drawing.Point(1179, 1)
        Me.ComboModelli.Name = "ComboModelli"
        Me.ComboModelli.Size = New System.Drawing.Size(236, 21)
        Me.ComboModelli.TabIndex = 14
        '
        'LabelTipo
        '
        Me.LabelTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTipo.Location = New System.Drawing.Point(974, -2)
        Me.LabelTipo.Name = "LabelTipo"
        Me.LabelTipo.Size = New System.Drawing.Size(199, 24)
        Me.LabelTipo.TabIndex = 15
        Me.LabelTipo.Text = "LabelTipo"
        Me.LabelTipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSdoppia
        '
        Me.BtnSdoppia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSdoppia.Location = New System.Drawing.Point(1381, 25)
        Me.BtnSdoppia.Name = "BtnSdoppia"
        Me.BtnSdoppia.Size = New System.Drawing.Size(34, 23)
        Me.BtnSdoppia.TabIndex = 18
        Me.BtnSdoppia.Text = "Conf."
        Me.BtnSdoppia.UseVisualStyleBackColor = True
        '
        'ComboSdoppia
        '
        Me.ComboSdoppia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboSdoppia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSdoppia.FormattingEnabled = True
        Me.ComboSdoppia.Location = New System.Drawing.Point(1090, 25)
        Me.ComboSdoppia.Name = "ComboSdoppia"
        Me.ComboSdoppia.Size = New System.Drawing.Size(293, 21)
        Me.ComboSdoppia.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(613, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 44)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "VECCHIO"
        '
        'FrmDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1416, 1005)
        Me.Controls.Add(Me.ComboModelli)
        Me.Controls.Add(Me.LabelTipo)
        Me.Name = "FrmDesigner"
        Me.Text = "FrmDesigner"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Es1 As FastReport.EnvironmentSettings
    Friend WithEvents ComboModelli As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTipo As System.Windows.Forms.Label
    Friend WithEvents Dc1 As FastReport.Design.StandardDesigner.DesignerControl
    Friend WithEvents BtnSdoppia As System.Windows.Forms.Button
    Friend WithEvents ComboSdoppia As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
