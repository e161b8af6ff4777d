<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CopiaRipristinaFrmNew
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PageBackup = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblCartellaPredefinita = New System.Windows.Forms.Label()
        Me.CartDestBackup = New System.Windows.Forms.Label()
        Me.SfogliaBackup = New System.Windows.Forms.Button()
        Me.LblSelezionaDitte = New System.Windows.Forms.Label()
        Me.ChkListaDitte = New System.Windows.Forms.CheckedListBox()
        Me.BtnSelezionaTutte = New System.Windows.Forms.Button()
        Me.BtnDeselezionaTutte = New System.Windows.Forms.Button()
        Me.Backup = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PageRipristino2 = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListBackup = New System.Windows.Forms.ListBox()
        Me.Restore2 = New System.Windows.Forms.Button()
        Me.BtnEliminaBackup = New System.Windows.Forms.Button()
        Me.BtnScaricaBackup = New System.Windows.Forms.Button()
        Me.BtnImportaBackup = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.PageBackup.SuspendLayout()
        Me.PageRipristino2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.PageBackup)
        Me.TabControl1.Controls.Add(Me.PageRipristino2)
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(580, 480)
        Me.TabControl1.TabIndex = 0
        '
        'PageBackup
        '
        Me.PageBackup.BackColor = System.Drawing.Color.White
        Me.PageBackup.Controls.Add(Me.Label1)
        Me.PageBackup.Controls.Add(Me.LblCartellaPredefinita)
        Me.PageBackup.Controls.Add(Me.CartDestBackup)
        Me.PageBackup.Controls.Add(Me.SfogliaBackup)
        Me.PageBackup.Controls.Add(Me.LblSelezionaDitte)
        Me.PageBackup.Controls.Add(Me.ChkListaDitte)
        Me.PageBackup.Controls.Add(Me.BtnSelezionaTutte)
        Me.PageBackup.Controls.Add(Me.BtnDeselezionaTutte)
        Me.PageBackup.Controls.Add(Me.Backup)
        Me.PageBackup.Controls.Add(Me.Label2)
        Me.PageBackup.Location = New System.Drawing.Point(4, 22)
        Me.PageBackup.Name = "PageBackup"
        Me.PageBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.PageBackup.Size = New System.Drawing.Size(572, 454)
        Me.PageBackup.TabIndex = 0
        Me.PageBackup.Text = "Backup"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleziona le ditte da includere nel backup:"
        '
        'LblCartellaPredefinita
        '
        Me.LblCartellaPredefinita.Location = New System.Drawing.Point(20, 45)
        Me.LblCartellaPredefinita.Name = "LblCartellaPredefinita"
        Me.LblCartellaPredefinita.Size = New System.Drawing.Size(200, 20)
        Me.LblCartellaPredefinita.TabIndex = 1
        Me.LblCartellaPredefinita.Text = "Cartella di backup predefinita:"
        '
        'CartDestBackup
        '
        Me.CartDestBackup.Location = New System.Drawing.Point(220, 45)
        Me.CartDestBackup.Name = "CartDestBackup"
        Me.CartDestBackup.Size = New System.Drawing.Size(340, 20)
        Me.CartDestBackup.TabIndex = 2
        Me.CartDestBackup.Text = "Nessuna cartella selezionata"
        '
        'SfogliaBackup
        '
        Me.SfogliaBackup.Location = New System.Drawing.Point(20, 70)
        Me.SfogliaBackup.Name = "SfogliaBackup"
        Me.SfogliaBackup.Size = New System.Drawing.Size(70, 27)
        Me.SfogliaBackup.TabIndex = 3
        Me.SfogliaBackup.Text = "Sfoglia"
        Me.SfogliaBackup.Visible = False
        '
        'LblSelezionaDitte
        '
        Me.LblSelezionaDitte.Location = New System.Drawing.Point(20, 100)
        Me.LblSelezionaDitte.Name = "LblSelezionaDitte"
        Me.LblSelezionaDitte.Size = New System.Drawing.Size(300, 20)
        Me.LblSelezionaDitte.TabIndex = 4
        Me.LblSelezionaDitte.Text = "Ditte da includere nel backup:"
        '
        'ChkListaDitte
        '
        Me.ChkListaDitte.CheckOnClick = True
        Me.ChkListaDitte.FormattingEnabled = True
        Me.ChkListaDitte.Location = New System.Drawing.Point(20, 125)
        Me.ChkListaDitte.Name = "ChkListaDitte"
        Me.ChkListaDitte.Size = New System.Drawing.Size(540, 154)
        Me.ChkListaDitte.TabIndex = 5
        '
        'BtnSelezionaTutte
        '
        Me.BtnSelezionaTutte.Location = New System.Drawing.Point(20, 285)
        Me.BtnSelezionaTutte.Name = "BtnSelezionaTutte"
        Me.BtnSelezionaTutte.Size = New System.Drawing.Size(120, 27)
        Me.BtnSelezionaTutte.TabIndex = 6
        Me.BtnSelezionaTutte.Text = "Seleziona tutte"
        Me.BtnSelezionaTutte.UseVisualStyleBackColor = True
        '
        'BtnDeselezionaTutte
        '
        Me.BtnDeselezionaTutte.Location = New System.Drawing.Point(150, 285)
        Me.BtnDeselezionaTutte.Name = "BtnDeselezionaTutte"
        Me.BtnDeselezionaTutte.Size = New System.Drawing.Size(130, 27)
        Me.BtnDeselezionaTutte.TabIndex = 7
        Me.BtnDeselezionaTutte.Text = "Deseleziona tutte"
        Me.BtnDeselezionaTutte.UseVisualStyleBackColor = True
        '
        'Backup
        '
        Me.Backup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Backup.Location = New System.Drawing.Point(20, 325)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(540, 40)
        Me.Backup.TabIndex = 8
        Me.Backup.Text = "Avvia backup"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 375)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(540, 40)
        Me.Label2.TabIndex = 9
        '
        'PageRipristino2
        '
        Me.PageRipristino2.BackColor = System.Drawing.Color.White
        Me.PageRipristino2.Controls.Add(Me.Label5)
        Me.PageRipristino2.Controls.Add(Me.ListBackup)
        Me.PageRipristino2.Controls.Add(Me.Restore2)
        Me.PageRipristino2.Controls.Add(Me.BtnEliminaBackup)
        Me.PageRipristino2.Controls.Add(Me.BtnScaricaBackup)
        Me.PageRipristino2.Controls.Add(Me.BtnImportaBackup)
        Me.PageRipristino2.Location = New System.Drawing.Point(4, 22)
        Me.PageRipristino2.Name = "PageRipristino2"
        Me.PageRipristino2.Padding = New System.Windows.Forms.Padding(3)
        Me.PageRipristino2.Size = New System.Drawing.Size(572, 454)
        Me.PageRipristino2.TabIndex = 1
        Me.PageRipristino2.Text = "Ripristino"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(20, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(540, 30)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Selezionare un backup per ripristinarlo, eliminarlo o scaricarlo."
        '
        'ListBackup
        '
        Me.ListBackup.Location = New System.Drawing.Point(20, 60)
        Me.ListBackup.Name = "ListBackup"
        Me.ListBackup.Size = New System.Drawing.Size(540, 108)
        Me.ListBackup.TabIndex = 1
        '
        'Restore2
        '
        Me.Restore2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Restore2.Location = New System.Drawing.Point(20, 190)
        Me.Restore2.Name = "Restore2"
        Me.Restore2.Size = New System.Drawing.Size(540, 35)
        Me.Restore2.TabIndex = 2
        Me.Restore2.Text = "Ripristina backup selezionato"
        '
        'BtnEliminaBackup
        '
        Me.BtnEliminaBackup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEliminaBackup.Location = New System.Drawing.Point(20, 230)
        Me.BtnEliminaBackup.Name = "BtnEliminaBackup"
        Me.BtnEliminaBackup.Size = New System.Drawing.Size(540, 35)
        Me.BtnEliminaBackup.TabIndex = 3
        Me.BtnEliminaBackup.Text = "Elimina backup selezionato"
        '
        'BtnScaricaBackup
        '
        Me.BtnScaricaBackup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnScaricaBackup.Location = New System.Drawing.Point(20, 270)
        Me.BtnScaricaBackup.Name = "BtnScaricaBackup"
        Me.BtnScaricaBackup.Size = New System.Drawing.Size(540, 35)
        Me.BtnScaricaBackup.TabIndex = 4
        Me.BtnScaricaBackup.Text = "Scarica backup selezionato"
        '
        'BtnImportaBackup
        '
        Me.BtnImportaBackup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnImportaBackup.Location = New System.Drawing.Point(20, 310)
        Me.BtnImportaBackup.Name = "BtnImportaBackup"
        Me.BtnImportaBackup.Size = New System.Drawing.Size(540, 35)
        Me.BtnImportaBackup.TabIndex = 5
        Me.BtnImportaBackup.Text = "Importa backup da file locale"
        Me.BtnImportaBackup.Visible = False
        '
        'CopiaRipristinaFrmNew
        '
        Me.ClientSize = New System.Drawing.Size(600, 500)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CopiaRipristinaFrmNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup e ripristino database"
        Me.TabControl1.ResumeLayout(False)
        Me.PageBackup.ResumeLayout(False)
        Me.PageRipristino2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PageBackup As System.Windows.Forms.TabPage
    Friend WithEvents PageRipristino2 As System.Windows.Forms.TabPage
    Friend WithEvents LblCartellaPredefinita As System.Windows.Forms.Label
    Friend WithEvents SfogliaBackup As System.Windows.Forms.Button
    Friend WithEvents CartDestBackup As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblSelezionaDitte As System.Windows.Forms.Label
    Friend WithEvents ChkListaDitte As System.Windows.Forms.CheckedListBox
    Friend WithEvents BtnSelezionaTutte As System.Windows.Forms.Button
    Friend WithEvents BtnDeselezionaTutte As System.Windows.Forms.Button
    Friend WithEvents Backup As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBackup As System.Windows.Forms.ListBox
    Friend WithEvents Restore2 As System.Windows.Forms.Button
    Friend WithEvents BtnEliminaBackup As System.Windows.Forms.Button
    Friend WithEvents BtnScaricaBackup As System.Windows.Forms.Button
    Friend WithEvents BtnImportaBackup As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
