<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wizard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BTNbuttonCancel = New System.Windows.Forms.Button()
        Me.BTNbuttonNext = New System.Windows.Forms.Button()
        Me.BTNbuttonBack = New System.Windows.Forms.Button()
        Me.BTNbutton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'buttonCancel
        '
        Me.BTNbuttonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNbuttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTNbuttonCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTNbuttonCancel.Location = New System.Drawing.Point(333, 270)
        Me.BTNbuttonCancel.Name = "BTNbuttonCancel"
        Me.BTNbuttonCancel.Size = New System.Drawing.Size(75, 23)
        Me.BTNbuttonCancel.TabIndex = 12
        Me.BTNbuttonCancel.Text = "Annulla"
        '
        'buttonNext
        '
        Me.BTNbuttonNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNbuttonNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTNbuttonNext.Location = New System.Drawing.Point(234, 270)
        Me.BTNbuttonNext.Name = "BTNbuttonNext"
        Me.BTNbuttonNext.Size = New System.Drawing.Size(75, 23)
        Me.BTNbuttonNext.TabIndex = 11
        Me.BTNbuttonNext.Text = "Avanti >"
        '
        'buttonBack
        '
        Me.BTNbuttonBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNbuttonBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTNbuttonBack.Location = New System.Drawing.Point(153, 270)
        Me.BTNbuttonBack.Name = "BTNbuttonBack"
        Me.BTNbuttonBack.Size = New System.Drawing.Size(75, 23)
        Me.BTNbuttonBack.TabIndex = 10
        Me.BTNbuttonBack.Text = "< Indietro"
        '
        'bottone1
        '
        Me.BTNbutton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BTNbutton1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BTNbutton1.Location = New System.Drawing.Point(3, 270)
        Me.BTNbutton1.Name = "BTNbutton1"
        Me.BTNbutton1.Size = New System.Drawing.Size(75, 23)
        Me.BTNbutton1.TabIndex = 13
        Me.BTNbutton1.Text = "Bottone1"
        Me.BTNbutton1.Visible = False
        '
        'Wizard
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.BTNbutton1)
        Me.Controls.Add(Me.BTNbuttonCancel)
        Me.Controls.Add(Me.BTNbuttonNext)
        Me.Controls.Add(Me.BTNbuttonBack)
        Me.Name = "Wizard"
        Me.Size = New System.Drawing.Size(460, 296)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BTNbuttonCancel As System.Windows.Forms.Button
    Private WithEvents BTNbuttonNext As System.Windows.Forms.Button
    Private WithEvents BTNbuttonBack As System.Windows.Forms.Button
    Private WithEvents BTNbutton1 As System.Windows.Forms.Button

End Class
