Namespace Mpu
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Designer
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Designer))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CorniciSecondoPiano = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnCopiaAllineaDX = New System.Windows.Forms.Button()
        Me.BtnCopiaLeft = New System.Windows.Forms.Button()
        Me.BtnCopiaTop = New System.Windows.Forms.Button()
        Me.BtnCopiaHeight = New System.Windows.Forms.Button()
        Me.BtnCopiaWidth = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BtnModificacampi = New System.Windows.Forms.Button()
        Me.BtnRighe = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListCampiRighe = New System.Windows.Forms.ListBox()
        Me.ListCampiInte = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MenuSalva = New System.Windows.Forms.ToolStripButton()
        Me.MenuSalvaConNome = New System.Windows.Forms.ToolStripButton()
        Me.MenuApri = New System.Windows.Forms.ToolStripButton()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Panel2MinSize = 10
        Me.SplitContainer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Size = New System.Drawing.Size(931, 900)
        Me.SplitContainer1.SplitterDistance = 856
        Me.SplitContainer1.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(128, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(572, 831)
        Me.Panel1.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.CorniciSecondoPiano)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.PropertyGrid1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(700, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(231, 831)
        Me.Panel3.TabIndex = 0
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(115, 688)
        Me.Button7.Margin = New System.Windows.Forms.Padding(1)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(106, 23)
        Me.Button7.TabIndex = 25
        Me.Button7.Text = "sblocca campi"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(6, 688)
        Me.Button6.Margin = New System.Windows.Forms.Padding(1)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(106, 23)
        Me.Button6.TabIndex = 24
        Me.Button6.Text = "blocca campi"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(7, 663)
        Me.Button5.Margin = New System.Windows.Forms.Padding(1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(213, 23)
        Me.Button5.TabIndex = 23
        Me.Button5.Text = "colore testo campi liberi"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(7, 638)
        Me.Button4.Margin = New System.Windows.Forms.Padding(1)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(213, 23)
        Me.Button4.TabIndex = 22
        Me.Button4.Text = "colore cornici campi liberi"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(115, 597)
        Me.Button3.Margin = New System.Windows.Forms.Padding(1)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 39)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "bordo sui campi liberi"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'CorniciSecondoPiano
        '
        Me.CorniciSecondoPiano.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CorniciSecondoPiano.Location = New System.Drawing.Point(6, 597)
        Me.CorniciSecondoPiano.Margin = New System.Windows.Forms.Padding(1)
        Me.CorniciSecondoPiano.Name = "CorniciSecondoPiano"
        Me.CorniciSecondoPiano.Size = New System.Drawing.Size(106, 39)
        Me.CorniciSecondoPiano.TabIndex = 20
        Me.CorniciSecondoPiano.Text = "cornici in secondo piano"
        Me.CorniciSecondoPiano.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox1.Controls.Add(Me.BtnCopiaAllineaDX)
        Me.GroupBox1.Controls.Add(Me.BtnCopiaLeft)
        Me.GroupBox1.Controls.Add(Me.BtnCopiaTop)
        Me.GroupBox1.Controls.Add(Me.BtnCopiaHeight)
        Me.GroupBox1.Controls.Add(Me.BtnCopiaWidth)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(0, 504)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(228, 89)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Copia da campo precedente"
        '
        'BtnCopiaAllineaDX
        '
        Me.BtnCopiaAllineaDX.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopiaAllineaDX.Location = New System.Drawing.Point(6, 64)
        Me.BtnCopiaAllineaDX.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnCopiaAllineaDX.Name = "BtnCopiaAllineaDX"
        Me.BtnCopiaAllineaDX.Size = New System.Drawing.Size(214, 20)
        Me.BtnCopiaAllineaDX.TabIndex = 5
        Me.BtnCopiaAllineaDX.Text = "AllineaDX"
        Me.BtnCopiaAllineaDX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopiaAllineaDX.UseVisualStyleBackColor = True
        '
        'BtnCopiaLeft
        '
        Me.BtnCopiaLeft.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopiaLeft.Location = New System.Drawing.Point(114, 42)
        Me.BtnCopiaLeft.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnCopiaLeft.Name = "BtnCopiaLeft"
        Me.BtnCopiaLeft.Size = New System.Drawing.Size(106, 20)
        Me.BtnCopiaLeft.TabIndex = 4
        Me.BtnCopiaLeft.Text = "Left"
        Me.BtnCopiaLeft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopiaLeft.UseVisualStyleBackColor = True
        '
        'BtnCopiaTop
        '
        Me.BtnCopiaTop.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopiaTop.Location = New System.Drawing.Point(6, 41)
        Me.BtnCopiaTop.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnCopiaTop.Name = "BtnCopiaTop"
        Me.BtnCopiaTop.Size = New System.Drawing.Size(106, 20)
        Me.BtnCopiaTop.TabIndex = 3
        Me.BtnCopiaTop.Text = "Top"
        Me.BtnCopiaTop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopiaTop.UseVisualStyleBackColor = True
        '
        'BtnCopiaHeight
        '
        Me.BtnCopiaHeight.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopiaHeight.Location = New System.Drawing.Point(115, 20)
        Me.BtnCopiaHeight.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnCopiaHeight.Name = "BtnCopiaHeight"
        Me.BtnCopiaHeight.Size = New System.Drawing.Size(106, 20)
        Me.BtnCopiaHeight.TabIndex = 2
        Me.BtnCopiaHeight.Tag = ""
        Me.BtnCopiaHeight.Text = "Height"
        Me.BtnCopiaHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopiaHeight.UseVisualStyleBackColor = True
        '
        'BtnCopiaWidth
        '
        Me.BtnCopiaWidth.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCopiaWidth.Location = New System.Drawing.Point(6, 19)
        Me.BtnCopiaWidth.Margin = New System.Windows.Forms.Padding(1)
        Me.BtnCopiaWidth.Name = "BtnCopiaWidth"
        Me.BtnCopiaWidth.Size = New System.Drawing.Size(106, 20)
        Me.BtnCopiaWidth.TabIndex = 1
        Me.BtnCopiaWidth.Text = "Width"
        Me.BtnCopiaWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCopiaWidth.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Label6"
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Location = New System.Drawing.Point(3, 21)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(228, 468)
        Me.PropertyGrid1.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(539, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(392, 19)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Label4"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.ListBox2)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.BtnModificacampi)
        Me.Panel2.Controls.Add(Me.BtnRighe)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ListCampiRighe)
        Me.Panel2.Controls.Add(Me.ListCampiInte)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(128, 831)
        Me.Panel2.TabIndex = 13
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(12, 140)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 23)
        Me.Button8.TabIndex = 18
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(53, 804)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Elenco campi"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(3, 703)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(125, 95)
        Me.ListBox2.TabIndex = 16
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(3, 602)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(125, 95)
        Me.ListBox1.TabIndex = 15
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 558)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Visualizza griglia"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnModificacampi
        '
        Me.BtnModificacampi.Location = New System.Drawing.Point(6, 485)
        Me.BtnModificacampi.Name = "BtnModificacampi"
        Me.BtnModificacampi.Size = New System.Drawing.Size(116, 23)
        Me.BtnModificacampi.TabIndex = 14
        Me.BtnModificacampi.Text = "Modifica campi"
        Me.BtnModificacampi.UseVisualStyleBackColor = True
        '
        'BtnRighe
        '
        Me.BtnRighe.Location = New System.Drawing.Point(6, 514)
        Me.BtnRighe.Name = "BtnRighe"
        Me.BtnRighe.Size = New System.Drawing.Size(116, 38)
        Me.BtnRighe.TabIndex = 5
        Me.BtnRighe.Text = "    inserisci       Sezione righe"
        Me.BtnRighe.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 251)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Campi righe"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Campi intestazione"
        '
        'ListCampiRighe
        '
        Me.ListCampiRighe.AllowDrop = True
        Me.ListCampiRighe.FormattingEnabled = True
        Me.ListCampiRighe.Location = New System.Drawing.Point(0, 267)
        Me.ListCampiRighe.Name = "ListCampiRighe"
        Me.ListCampiRighe.Size = New System.Drawing.Size(128, 212)
        Me.ListCampiRighe.TabIndex = 8
        '
        'ListCampiInte
        '
        Me.ListCampiInte.AllowDrop = True
        Me.ListCampiInte.FormattingEnabled = True
        Me.ListCampiInte.Location = New System.Drawing.Point(3, 26)
        Me.ListCampiInte.Name = "ListCampiInte"
        Me.ListCampiInte.Size = New System.Drawing.Size(125, 212)
        Me.ListCampiInte.TabIndex = 7
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSalva, Me.MenuSalvaConNome, Me.MenuApri})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(931, 25)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MenuSalva
        '
        Me.MenuSalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuSalva.Image = Global.My.Resources.Resources.tray_down
        Me.MenuSalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuSalva.Name = "MenuSalva"
        Me.MenuSalva.Size = New System.Drawing.Size(23, 22)
        Me.MenuSalva.Text = "Salva"
        '
        'MenuSalvaConNome
        '
        Me.MenuSalvaConNome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuSalvaConNome.Image = Global.My.Resources.Resources.tray_err
        Me.MenuSalvaConNome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuSalvaConNome.Name = "MenuSalvaConNome"
        Me.MenuSalvaConNome.Size = New System.Drawing.Size(23, 22)
        Me.MenuSalvaConNome.Text = "Salva con nome"
        '
        'MenuApri
        '
        Me.MenuApri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuApri.Image = CType(resources.GetObject("MenuApri.Image"), System.Drawing.Image)
        Me.MenuApri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuApri.Name = "MenuApri"
        Me.MenuApri.Size = New System.Drawing.Size(23, 22)
        Me.MenuApri.Text = "Apri"
        '
        'SaveDialog
        '
        Me.SaveDialog.FileName = "*.mcr"
        Me.SaveDialog.Filter = "Report WinCoge|*.mcr"
        Me.SaveDialog.RestoreDirectory = True
        '
        'OpenDialog
        '
        Me.OpenDialog.Filter = "Report WinCoge|*.mcr"
        Me.OpenDialog.RestoreDirectory = True
        '
        'Designer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(931, 900)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Designer"
        Me.Text = "Report designer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuSalvaConNome As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuApri As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnRighe As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListCampiRighe As System.Windows.Forms.ListBox
    Friend WithEvents ListCampiInte As System.Windows.Forms.ListBox
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnModificacampi As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuSalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCopiaWidth As System.Windows.Forms.Button
    Friend WithEvents BtnCopiaAllineaDX As System.Windows.Forms.Button
    Friend WithEvents BtnCopiaLeft As System.Windows.Forms.Button
    Friend WithEvents BtnCopiaTop As System.Windows.Forms.Button
    Friend WithEvents BtnCopiaHeight As System.Windows.Forms.Button
    Friend WithEvents CorniciSecondoPiano As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Foglio1 As Foglio
End Class
End Namespace
