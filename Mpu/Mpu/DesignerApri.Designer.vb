Namespace Mpu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerApri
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Nuovo = New System.Windows.Forms.Button()
        Me.Apri = New System.Windows.Forms.Button()
        Me.ComboTipi = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Sdoppia = New System.Windows.Forms.Button()
        Me.SdoppiaModello = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Tipo"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 39)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(319, 225)
        Me.ListBox1.TabIndex = 2
        '
        'Nuovo
        '
        Me.Nuovo.Location = New System.Drawing.Point(337, 212)
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Size = New System.Drawing.Size(75, 52)
        Me.Nuovo.TabIndex = 4
        Me.Nuovo.Text = "Crea nuovo modello"
        Me.Nuovo.UseVisualStyleBackColor = True
        '
        'Apri
        '
        Me.Apri.Location = New System.Drawing.Point(12, 270)
        Me.Apri.Name = "Apri"
        Me.Apri.Size = New System.Drawing.Size(319, 31)
        Me.Apri.TabIndex = 5
        Me.Apri.Text = "Apri modello selezionato"
        Me.Apri.UseVisualStyleBackColor = True
        '
        'ComboTipi
        '
        Me.ComboTipi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipi.FormattingEnabled = True
        Me.ComboTipi.Location = New System.Drawing.Point(43, 7)
        Me.ComboTipi.Name = "ComboTipi"
        Me.ComboTipi.Size = New System.Drawing.Size(288, 21)
        Me.ComboTipi.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(337, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 41)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "   Crea    nuovo tipo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(337, 278)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Annulla"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Sdoppia
        '
        Me.Sdoppia.Location = New System.Drawing.Point(337, 69)
        Me.Sdoppia.Name = "Sdoppia"
        Me.Sdoppia.Size = New System.Drawing.Size(75, 41)
        Me.Sdoppia.TabIndex = 9
        Me.Sdoppia.Text = "Sdoppia tipo e modello"
        Me.Sdoppia.UseVisualStyleBackColor = True
        '
        'SdoppiaModello
        '
        Me.SdoppiaModello.Location = New System.Drawing.Point(337, 116)
        Me.SdoppiaModello.Name = "SdoppiaModello"
        Me.SdoppiaModello.Size = New System.Drawing.Size(75, 37)
        Me.SdoppiaModello.TabIndex = 11
        Me.SdoppiaModello.Text = "Sdoppia modello"
        Me.SdoppiaModello.UseVisualStyleBackColor = True
        '
        'DesignerApri
        '
        Me.AcceptButton = Me.Apri
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 306)
        Me.ControlBox = False
        Me.Controls.Add(Me.SdoppiaModello)
        Me.Controls.Add(Me.Sdoppia)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboTipi)
        Me.Controls.Add(Me.Apri)
        Me.Controls.Add(Me.Nuovo)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "DesignerApri"
        Me.Text = "DesignerApri"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Nuovo As System.Windows.Forms.Button
    Friend WithEvents Apri As System.Windows.Forms.Button
    Friend WithEvents ComboTipi As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Sdoppia As System.Windows.Forms.Button
    Friend WithEvents SdoppiaModello As System.Windows.Forms.Button
End Class
End Namespace
