<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEmail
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
        Me.Mittente = New System.Windows.Forms.TextBox()
        Me.Destinatario = New System.Windows.Forms.TextBox()
        Me.Oggetto = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelAutenticazione = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PortaSmtp = New iDatiText()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SSLSmtp = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AccountSmtp = New System.Windows.Forms.TextBox()
        Me.PasswordSmtp = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CopiaEmaiAnchaA = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.EliminaAllegato = New System.Windows.Forms.Button()
        Me.AggiungiAllegato = New System.Windows.Forms.Button()
        Me.Autenticazione = New System.Windows.Forms.Button()
        Me.ListAllegati = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.smtpx = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnInvia = New System.Windows.Forms.Button()
        Me.Corpo = New System.Windows.Forms.TextBox()
        Me.Esci = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.PanelAutenticazione.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Mittente
        '
        Me.Mittente.Location = New System.Drawing.Point(84, 33)
        Me.Mittente.MaxLength = 80
        Me.Mittente.Name = "Mittente"
        Me.Mittente.Size = New System.Drawing.Size(209, 20)
        Me.Mittente.TabIndex = 0
        Me.Mittente.Text = "Mittente"
        '
        'Destinatario
        '
        Me.Destinatario.Location = New System.Drawing.Point(84, 59)
        Me.Destinatario.MaxLength = 80
        Me.Destinatario.Name = "Destinatario"
        Me.Destinatario.Size = New System.Drawing.Size(209, 20)
        Me.Destinatario.TabIndex = 1
        Me.Destinatario.Text = "Destinatario"
        '
        'Oggetto
        '
        Me.Oggetto.Location = New System.Drawing.Point(84, 85)
        Me.Oggetto.MaxLength = 80
        Me.Oggetto.Name = "Oggetto"
        Me.Oggetto.Size = New System.Drawing.Size(385, 20)
        Me.Oggetto.TabIndex = 2
        Me.Oggetto.Text = "Oggetto"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.EliminaAllegato)
        Me.Panel1.Controls.Add(Me.AggiungiAllegato)
        Me.Panel1.Controls.Add(Me.Autenticazione)
        Me.Panel1.Controls.Add(Me.ListAllegati)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.smtpx)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Destinatario)
        Me.Panel1.Controls.Add(Me.Oggetto)
        Me.Panel1.Controls.Add(Me.Mittente)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(482, 181)
        Me.Panel1.TabIndex = 3
        '
        'PanelAutenticazione
        '
        Me.PanelAutenticazione.BackColor = System.Drawing.Color.Ivory
        Me.PanelAutenticazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAutenticazione.Controls.Add(Me.Label8)
        Me.PanelAutenticazione.Controls.Add(Me.Panel2)
        Me.PanelAutenticazione.Controls.Add(Me.Label7)
        Me.PanelAutenticazione.Controls.Add(Me.CopiaEmaiAnchaA)
        Me.PanelAutenticazione.Controls.Add(Me.Button1)
        Me.PanelAutenticazione.Location = New System.Drawing.Point(500, 199)
        Me.PanelAutenticazione.Name = "PanelAutenticazione"
        Me.PanelAutenticazione.Size = New System.Drawing.Size(486, 528)
        Me.PanelAutenticazione.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(76, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(142, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Autenticazione server SMTP"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PortaSmtp)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.SSLSmtp)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.AccountSmtp)
        Me.Panel2.Controls.Add(Me.PasswordSmtp)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(72, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(329, 145)
        Me.Panel2.TabIndex = 15
        '
        'PortaSmtp
        '
        Me.PortaSmtp.BackColor = System.Drawing.Color.Transparent
        Me.PortaSmtp.Location = New System.Drawing.Point(116, 112)
        Me.PortaSmtp.Name = "PortaSmtp"
        Me.PortaSmtp.Size = New System.Drawing.Size(41, 23)
        Me.PortaSmtp.TabIndex = 15
        Me.PortaSmtp.Value = ""
        Me.PortaSmtp.zAllineaDx = False
        Me.PortaSmtp.zCaption = "Label1"
        Me.PortaSmtp.zColoreBlu = False
        Me.PortaSmtp.zDimensione = Varie.Dimensioni.Normale
        Me.PortaSmtp.zLunLabel = 0
        Me.PortaSmtp.zMaiuscolo = False
        Me.PortaSmtp.zMaxDecimali = -1
        Me.PortaSmtp.zMaxLength = 32767
        Me.PortaSmtp.zMultiLine = False
        Me.PortaSmtp.zNomeCampoField = Nothing
        Me.PortaSmtp.zNumDecimali = 2
        Me.PortaSmtp.zPriorita = 0
        Me.PortaSmtp.zRsData = ""
        Me.PortaSmtp.zTipo = GetType(Short)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Porta server SMTP"
        '
        'SSLSmtp
        '
        Me.SSLSmtp.AutoSize = True
        Me.SSLSmtp.Location = New System.Drawing.Point(14, 89)
        Me.SSLSmtp.Name = "SSLSmtp"
        Me.SSLSmtp.Size = New System.Drawing.Size(275, 17)
        Me.SSLSmtp.TabIndex = 12
        Me.SSLSmtp.Text = "Il server richiede una connessione crittografata (SSL)"
        Me.SSLSmtp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "nome account"
        '
        'AccountSmtp
        '
        Me.AccountSmtp.Location = New System.Drawing.Point(94, 27)
        Me.AccountSmtp.MaxLength = 80
        Me.AccountSmtp.Name = "AccountSmtp"
        Me.AccountSmtp.Size = New System.Drawing.Size(209, 20)
        Me.AccountSmtp.TabIndex = 8
        Me.AccountSmtp.Text = "AccountSmtp"
        '
        'PasswordSmtp
        '
        Me.PasswordSmtp.Location = New System.Drawing.Point(94, 53)
        Me.PasswordSmtp.MaxLength = 80
        Me.PasswordSmtp.Name = "PasswordSmtp"
        Me.PasswordSmtp.Size = New System.Drawing.Size(209, 20)
        Me.PasswordSmtp.TabIndex = 9
        Me.PasswordSmtp.Text = "PasswordSmtp"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "password"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(69, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Invia sempre una copia anche a:"
        '
        'CopiaEmaiAnchaA
        '
        Me.CopiaEmaiAnchaA.Location = New System.Drawing.Point(72, 239)
        Me.CopiaEmaiAnchaA.MaxLength = 80
        Me.CopiaEmaiAnchaA.Name = "CopiaEmaiAnchaA"
        Me.CopiaEmaiAnchaA.Size = New System.Drawing.Size(287, 20)
        Me.CopiaEmaiAnchaA.TabIndex = 13
        Me.CopiaEmaiAnchaA.Text = "CopiaEmaiAnchaA"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(272, 297)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Salva"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'EliminaAllegato
        '
        Me.EliminaAllegato.Location = New System.Drawing.Point(394, 138)
        Me.EliminaAllegato.Name = "EliminaAllegato"
        Me.EliminaAllegato.Size = New System.Drawing.Size(75, 20)
        Me.EliminaAllegato.TabIndex = 12
        Me.EliminaAllegato.Text = "Elimina"
        Me.EliminaAllegato.UseVisualStyleBackColor = True
        '
        'AggiungiAllegato
        '
        Me.AggiungiAllegato.Location = New System.Drawing.Point(394, 112)
        Me.AggiungiAllegato.Name = "AggiungiAllegato"
        Me.AggiungiAllegato.Size = New System.Drawing.Size(75, 20)
        Me.AggiungiAllegato.TabIndex = 11
        Me.AggiungiAllegato.Text = "Aggiungi"
        Me.AggiungiAllegato.UseVisualStyleBackColor = True
        '
        'Autenticazione
        '
        Me.Autenticazione.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Autenticazione.Location = New System.Drawing.Point(300, 7)
        Me.Autenticazione.Name = "Autenticazione"
        Me.Autenticazione.Size = New System.Drawing.Size(75, 23)
        Me.Autenticazione.TabIndex = 10
        Me.Autenticazione.Text = "Avanzate"
        Me.Autenticazione.UseVisualStyleBackColor = True
        '
        'ListAllegati
        '
        Me.ListAllegati.FormattingEnabled = True
        Me.ListAllegati.Location = New System.Drawing.Point(9, 112)
        Me.ListAllegati.Name = "ListAllegati"
        Me.ListAllegati.Size = New System.Drawing.Size(379, 56)
        Me.ListAllegati.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "server smtp"
        '
        'smtpx
        '
        Me.smtpx.Location = New System.Drawing.Point(84, 7)
        Me.smtpx.MaxLength = 80
        Me.smtpx.Name = "smtpx"
        Me.smtpx.Size = New System.Drawing.Size(209, 20)
        Me.smtpx.TabIndex = 7
        Me.smtpx.Text = "smtpx"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "oggetto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "destinatario"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "mittente"
        '
        'BtnInvia
        '
        Me.BtnInvia.Location = New System.Drawing.Point(357, 509)
        Me.BtnInvia.Name = "BtnInvia"
        Me.BtnInvia.Size = New System.Drawing.Size(75, 20)
        Me.BtnInvia.TabIndex = 6
        Me.BtnInvia.Text = "Invia"
        Me.BtnInvia.UseVisualStyleBackColor = True
        '
        'Corpo
        '
        Me.Corpo.Location = New System.Drawing.Point(12, 199)
        Me.Corpo.Multiline = True
        Me.Corpo.Name = "Corpo"
        Me.Corpo.Size = New System.Drawing.Size(482, 304)
        Me.Corpo.TabIndex = 4
        Me.Corpo.Text = "Corpo"
        '
        'Esci
        '
        Me.Esci.Location = New System.Drawing.Point(448, 509)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(46, 20)
        Me.Esci.TabIndex = 8
        Me.Esci.Text = "Esci"
        Me.Esci.UseVisualStyleBackColor = True
        '
        'FrmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 541)
        Me.Controls.Add(Me.PanelAutenticazione)
        Me.Controls.Add(Me.Corpo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnInvia)
        Me.Controls.Add(Me.Esci)
        Me.Name = "FrmEmail"
        Me.Text = "FrmEmail"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelAutenticazione.ResumeLayout(False)
        Me.PanelAutenticazione.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Mittente As System.Windows.Forms.TextBox
    Friend WithEvents Destinatario As System.Windows.Forms.TextBox
    Friend WithEvents Oggetto As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents smtpx As System.Windows.Forms.TextBox
    Friend WithEvents BtnInvia As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Corpo As System.Windows.Forms.TextBox
    Friend WithEvents ListAllegati As System.Windows.Forms.ListBox
    Friend WithEvents Autenticazione As System.Windows.Forms.Button
    Friend WithEvents PanelAutenticazione As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PasswordSmtp As System.Windows.Forms.TextBox
    Friend WithEvents AccountSmtp As System.Windows.Forms.TextBox
    Friend WithEvents Esci As System.Windows.Forms.Button
    Friend WithEvents AggiungiAllegato As System.Windows.Forms.Button
    Friend WithEvents EliminaAllegato As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CopiaEmaiAnchaA As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SSLSmtp As System.Windows.Forms.CheckBox
    Friend WithEvents PortaSmtp As iDatiText
End Class
