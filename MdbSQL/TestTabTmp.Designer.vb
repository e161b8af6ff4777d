<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestTabTmp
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TestTabTmp))
    Me.Dg1 = New System.Windows.Forms.DataGridView()
    Me.Refr = New System.Windows.Forms.Button()
    CType(Me.Dg1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Dg1
    '
    Me.Dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.Dg1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Dg1.Location = New System.Drawing.Point(0, 0)
    Me.Dg1.Name = "Dg1"
    Me.Dg1.Size = New System.Drawing.Size(719, 449)
    Me.Dg1.TabIndex = 0
    '
    'Refr
    '
    Me.Refr.Location = New System.Drawing.Point(644, 424)
    Me.Refr.Name = "Refr"
    Me.Refr.Size = New System.Drawing.Size(75, 25)
    Me.Refr.TabIndex = 1
    Me.Refr.Text = "Refresh"
    Me.Refr.UseVisualStyleBackColor = True
    '
    'TestTabTmp
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(719, 449)
    Me.Controls.Add(Me.Refr)
    Me.Controls.Add(Me.Dg1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "TestTabTmp"
    Me.Text = "TestTabTmp"
    CType(Me.Dg1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Public WithEvents Dg1 As System.Windows.Forms.DataGridView
  Friend WithEvents Refr As System.Windows.Forms.Button
End Class
