<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopiaRipristinaFrm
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PageBackup = New System.Windows.Forms.TabPage()
        Me.LblSelezionaDitte = New System.Windows.Forms.Label()
        Me.ChkListaDitte = New System.Windows.Forms.CheckedListBox()
        Me.BtnSelezionaTutte = New System.Windows.Forms.Button()
        Me.BtnDeselezionaTutte = New System.Windows.Forms.Button()
        Me.ChkAncheFilesXml = New System.Windows.Forms.CheckBox()
        Me.SfogliaBackup = New System.Windows.Forms.Button()
        Me.Backup = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CartDestBackup = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PageRipristino2 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Restore2 = New System.Windows.Forms.Button()
        Me.FileOrigRipristino = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.PageBackup.SuspendLayout()
        Me.PageRipristino2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.PageBackup)
        Me.TabControl1.Controls.Add(Me.PageRipristino2)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(455, 450)
        Me.TabControl1.TabIndex = 1
        '
        'PageBackup
        '
        Me.PageBackup.BackColor = System.Drawing.Color.White
        Me.PageBackup.Controls.Add(Me.LblSelezionaDitte)
        Me.PageBackup.Controls.Add(Me.ChkListaDitte)
        Me.PageBackup.Controls.Add(Me.BtnSelezionaTutte)
        Me.PageBackup.Controls.Add(Me.BtnDeselezionaTutte)
        Me.PageBackup.Controls.Add(Me.ChkAncheFilesXml)
        Me.PageBackup.Controls.Add(Me.SfogliaBackup)
        Me.PageBackup.Controls.Add(Me.Backup)
        Me.PageBackup.Controls.Add(Me.Label2)
        Me.PageBackup.Controls.Add(Me.CartDestBackup)
        Me.PageBackup.Controls.Add(Me.Label1)
        Me.PageBackup.Location = New System.Drawing.Point(4, 25)
        Me.PageBackup.Name = "PageBackup"
        Me.PageBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.PageBackup.Size = New System.Drawing.Size(447, 421)
        Me.PageBackup.TabIndex = 0
        Me.PageBackup.Text = "Backup"
        '
        'LblSelezionaDitte
        '
        Me.LblSelezionaDitte.AutoSize = True
        Me.LblSelezionaDitte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSelezionaDitte.Location = New System.Drawing.Point(39, 90)
        Me.LblSelezionaDitte.Name = "LblSelezionaDitte"
        Me.LblSelezionaDitte.Size = New System.Drawing.Size(184, 16)
        Me.LblSelezionaDitte.TabIndex = 12
        Me.LblSelezionaDitte.Text = "Ditte da includere nel backup:"
        '
        'ChkListaDitte
        '
        Me.ChkListaDitte.CheckOnClick = True
        Me.ChkListaDitte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListaDitte.FormattingEnabled = True
        Me.ChkListaDitte.Location = New System.Drawing.Point(42, 110)
        Me.ChkListaDitte.Name = "ChkListaDitte"
        Me.ChkListaDitte.Size = New System.Drawing.Size(346, 140)
        Me.ChkListaDitte.TabIndex = 11
        '
        'BtnSelezionaTutte
        '
        Me.BtnSelezionaTutte.Location = New System.Drawing.Point(42, 256)
        Me.BtnSelezionaTutte.Name = "BtnSelezionaTutte"
        Me.BtnSelezionaTutte.Size = New System.Drawing.Size(120, 27)
        Me.BtnSelezionaTutte.TabIndex = 10
        Me.BtnSelezionaTutte.Text = "Seleziona tutte"
        Me.BtnSelezionaTutte.UseVisualStyleBackColor = True
        '
        'BtnDeselezionaTutte
        '
        Me.BtnDeselezionaTutte.Location = New System.Drawing.Point(168, 256)
        Me.BtnDeselezionaTutte.Name = "BtnDeselezionaTutte"
        Me.BtnDeselezionaTutte.Size = New System.Drawing.Size(130, 27)
        Me.BtnDeselezionaTutte.TabIndex = 9
        Me.BtnDeselezionaTutte.Text = "Deseleziona tutte"
        Me.BtnDeselezionaTutte.UseVisualStyleBackColor = True
        '
        'ChkAncheFilesXml
        '
        Me.ChkAncheFilesXml.AutoSize = True
        Me.ChkAncheFilesXml.Checked = True
        Me.ChkAncheFilesXml.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAncheFilesXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAncheFilesXml.Location = New System.Drawing.Point(42, 288)
        Me.ChkAncheFilesXml.Name = "ChkAncheFilesXml"
        Me.ChkAncheFilesXml.Size = New System.Drawing.Size(264, 20)
        Me.ChkAncheFilesXml.TabIndex = 13
        Me.ChkAncheFilesXml.Text = "Includi i file XML delle fatture elettroniche"
        Me.ChkAncheFilesXml.UseVisualStyleBackColor = True
        '
        'SfogliaBackup
        '
        Me.SfogliaBackup.Location = New System.Drawing.Point(42, 60)
        Me.SfogliaBackup.Name = "SfogliaBackup"
        Me.SfogliaBackup.Size = New System.Drawing.Size(58, 27)
        Me.SfogliaBackup.TabIndex = 3
        Me.SfogliaBackup.Text = "Sfoglia"
        Me.SfogliaBackup.UseVisualStyleBackColor = True
        '
        'Backup
        '
        Me.Backup.Location = New System.Drawing.Point(42, 315)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(346, 39)
        Me.Backup.TabIndex = 1
        Me.Backup.Text = "Avvia backup"
        Me.Backup.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(432, 55)
        Me.Label2.TabIndex = 6
        Me.Label2.UseMnemonic = False
        '
        'CartDestBackup
        '
        Me.CartDestBackup.AutoSize = True
        Me.CartDestBackup.Location = New System.Drawing.Point(106, 66)
        Me.CartDestBackup.Name = "CartDestBackup"
        Me.CartDestBackup.Size = New System.Drawing.Size(181, 16)
        Me.CartDestBackup.TabIndex = 4
        Me.CartDestBackup.Text = "Nessuna cartella selezionata"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(39, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Scegliere la cartella di destinazione"
        '
        'PageRipristino2
        '
        Me.PageRipristino2.BackColor = System.Drawing.Color.White
        Me.PageRipristino2.Controls.Add(Me.Label3)
        Me.PageRipristino2.Controls.Add(Me.Restore2)
        Me.PageRipristino2.Controls.Add(Me.FileOrigRipristino)
        Me.PageRipristino2.Controls.Add(Me.Button4)
        Me.PageRipristino2.Controls.Add(Me.Label5)
        Me.PageRipristino2.Location = New System.Drawing.Point(4, 25)
        Me.PageRipristino2.Name = "PageRipristino2"
        Me.PageRipristino2.Size = New System.Drawing.Size(447, 421)
        Me.PageRipristino2.TabIndex = 3
        Me.PageRipristino2.Text = "Ripristino"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(430, 35)
        Me.Label3.TabIndex = 21
        '
        'Restore2
        '
        Me.Restore2.Location = New System.Drawing.Point(73, 129)
        Me.Restore2.Name = "Restore2"
        Me.Restore2.Size = New System.Drawing.Size(272, 35)
        Me.Restore2.TabIndex = 20
        Me.Restore2.Text = "Avvia ripristino"
        Me.Restore2.UseVisualStyleBackColor = True
        '
        'FileOrigRipristino
        '
        Me.FileOrigRipristino.Location = New System.Drawing.Point(141, 78)
        Me.FileOrigRipristino.Name = "FileOrigRipristino"
        Me.FileOrigRipristino.Size = New System.Drawing.Size(296, 53)
        Me.FileOrigRipristino.TabIndex = 19
        Me.FileOrigRipristino.Text = "Nessun file selezionato"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(73, 73)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 27)
        Me.Button4.TabIndex = 18
        Me.Button4.Text = "Sfoglia"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(70, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(275, 34)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Selezionare il file ZIP di backup e avviare il ripristino."
        '
        'CopiaRipristinaFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 453)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CopiaRipristinaFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup e ripristino archivi"
        Me.TabControl1.ResumeLayout(False)
        Me.PageBackup.ResumeLayout(False)
        Me.PageBackup.PerformLayout()
        Me.PageRipristino2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PageBackup As System.Windows.Forms.TabPage
    Friend WithEvents CartDestBackup As System.Windows.Forms.Label
    Friend WithEvents SfogliaBackup As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Backup As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PageRipristino2 As System.Windows.Forms.TabPage
    Friend WithEvents FileOrigRipristino As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Restore2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkListaDitte As System.Windows.Forms.CheckedListBox
    Friend WithEvents BtnSelezionaTutte As System.Windows.Forms.Button
    Friend WithEvents BtnDeselezionaTutte As System.Windows.Forms.Button
    Friend WithEvents LblSelezionaDitte As System.Windows.Forms.Label
    Friend WithEvents ChkAncheFilesXml As System.Windows.Forms.CheckBox
End Class
