<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisNotifiche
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
        Me.components = New System.ComponentModel.Container()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.pApriPortale = New BrariZa.Bottone(Me.components)
        Me.pScarica = New BrariZa.Bottone(Me.components)
        Me.LbNomeFileNotifica = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbFileNotificaXml = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Nota = New BrariZa.iDatiText()
        Me.CkInRosso = New System.Windows.Forms.CheckBox()
        Me.pSalvaRosso = New BrariZa.Bottone(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CkSalva = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView2
        '
        Me.TreeView2.Location = New System.Drawing.Point(803, 455)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(121, 97)
        Me.TreeView2.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(5, 51)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(721, 366)
        Me.TreeView1.TabIndex = 0
        '
        'pApriPortale
        '
        Me.pApriPortale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pApriPortale.ForeColor = System.Drawing.Color.Black
        Me.pApriPortale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pApriPortale.Location = New System.Drawing.Point(623, 422)
        Me.pApriPortale.Name = "pApriPortale"
        Me.pApriPortale.Size = New System.Drawing.Size(103, 20)
        Me.pApriPortale.TabIndex = 3
        Me.pApriPortale.Text = "Apri portale"
        Me.pApriPortale.UseVisualStyleBackColor = True
        Me.pApriPortale.Visible = False
        Me.pApriPortale.zTipo = BrariZa.Bottone.TipiBottone.Carica
        Me.pApriPortale.zTred = False
        '
        'pScarica
        '
        Me.pScarica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pScarica.ForeColor = System.Drawing.Color.Black
        Me.pScarica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pScarica.Location = New System.Drawing.Point(320, 421)
        Me.pScarica.Name = "pScarica"
        Me.pScarica.Size = New System.Drawing.Size(81, 20)
        Me.pScarica.TabIndex = 6
        Me.pScarica.Text = "Scarica file"
        Me.pScarica.UseVisualStyleBackColor = True
        Me.pScarica.zTipo = BrariZa.Bottone.TipiBottone.Carica
        Me.pScarica.zTred = False
        '
        'LbNomeFileNotifica
        '
        Me.LbNomeFileNotifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbNomeFileNotifica.Location = New System.Drawing.Point(64, 423)
        Me.LbNomeFileNotifica.Name = "LbNomeFileNotifica"
        Me.LbNomeFileNotifica.Size = New System.Drawing.Size(259, 19)
        Me.LbNomeFileNotifica.TabIndex = 7
        Me.LbNomeFileNotifica.Text = "LbNomeFileNotifica"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "file notifica"
        '
        'LbFileNotificaXml
        '
        Me.LbFileNotificaXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFileNotificaXml.Location = New System.Drawing.Point(485, 423)
        Me.LbFileNotificaXml.Name = "LbFileNotificaXml"
        Me.LbFileNotificaXml.Size = New System.Drawing.Size(132, 19)
        Me.LbFileNotificaXml.TabIndex = 9
        Me.LbFileNotificaXml.Text = "LbFileNotificaXml"
        Me.LbFileNotificaXml.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'Nota
        '
        Me.Nota.BackColor = System.Drawing.Color.Transparent
        Me.Nota.Location = New System.Drawing.Point(148, 4)
        Me.Nota.Name = "Nota"
        Me.Nota.Size = New System.Drawing.Size(185, 20)
        Me.Nota.TabIndex = 12
        Me.Nota.Value = ""
        Me.Nota.zAllineaDx = False
        Me.Nota.zCaption = "Nota"
        Me.Nota.zColoreBlu = False
        Me.Nota.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.Nota.zLunLabel = 30
        Me.Nota.zMaiuscolo = False
        Me.Nota.zMaxDecimali = -1
        Me.Nota.zMaxLength = 30
        Me.Nota.zMultiLine = False
        Me.Nota.zNomeCampoField = Nothing
        Me.Nota.zNumDecimali = 2
        Me.Nota.zPriorita = 0
        Me.Nota.zRsData = ""
        Me.Nota.zTipo = GetType(String)
        Me.Nota.zToolTipDescrizione = Nothing
        '
        'CkInRosso
        '
        Me.CkInRosso.Location = New System.Drawing.Point(10, -2)
        Me.CkInRosso.Name = "CkInRosso"
        Me.CkInRosso.Size = New System.Drawing.Size(142, 51)
        Me.CkInRosso.TabIndex = 13
        Me.CkInRosso.Text = "fattura evidenziata in rosso nelle fatture inviate"
        Me.CkInRosso.UseVisualStyleBackColor = True
        '
        'pSalvaRosso
        '
        Me.pSalvaRosso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSalvaRosso.ForeColor = System.Drawing.Color.Black
        Me.pSalvaRosso.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSalvaRosso.Location = New System.Drawing.Point(339, 4)
        Me.pSalvaRosso.Name = "pSalvaRosso"
        Me.pSalvaRosso.Size = New System.Drawing.Size(52, 20)
        Me.pSalvaRosso.TabIndex = 14
        Me.pSalvaRosso.Text = "Salva"
        Me.pSalvaRosso.UseVisualStyleBackColor = True
        Me.pSalvaRosso.zTipo = BrariZa.Bottone.TipiBottone.Carica
        Me.pSalvaRosso.zTred = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Nota)
        Me.Panel1.Controls.Add(Me.pSalvaRosso)
        Me.Panel1.Controls.Add(Me.CkInRosso)
        Me.Panel1.Controls.Add(Me.CkSalva)
        Me.Panel1.Location = New System.Drawing.Point(281, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 46)
        Me.Panel1.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(155, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "(es. 'fatt.scartata, corretta, riemessa)"
        '
        'CkSalva
        '
        Me.CkSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CkSalva.Enabled = False
        Me.CkSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CkSalva.ForeColor = System.Drawing.SystemColors.Control
        Me.CkSalva.Location = New System.Drawing.Point(398, 6)
        Me.CkSalva.Name = "CkSalva"
        Me.CkSalva.Size = New System.Drawing.Size(14, 18)
        Me.CkSalva.TabIndex = 16
        Me.CkSalva.Text = "Salva"
        Me.CkSalva.UseVisualStyleBackColor = False
        '
        'FrmVisNotifiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 446)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LbFileNotificaXml)
        Me.Controls.Add(Me.pScarica)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LbNomeFileNotifica)
        Me.Controls.Add(Me.pApriPortale)
        Me.Controls.Add(Me.TreeView2)
        Me.Controls.Add(Me.TreeView1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVisNotifiche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Notifiche fatture elettroniche"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TreeView2 As System.Windows.Forms.TreeView
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents pApriPortale As BrariZa.Bottone
    Friend WithEvents pScarica As BrariZa.Bottone
    Friend WithEvents LbNomeFileNotifica As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LbFileNotificaXml As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Nota As BrariZa.iDatiText
    Friend WithEvents CkInRosso As System.Windows.Forms.CheckBox
    Friend WithEvents pSalvaRosso As BrariZa.Bottone
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CkSalva As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
