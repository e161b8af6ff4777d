<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportazMassivaCorrisp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportazMassivaCorrisp))
        Me.Sfoglia = New System.Windows.Forms.Button()
        Me.OptDefinitiva = New System.Windows.Forms.RadioButton()
        Me.OptSimulata = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CodImportazione = New BrariZa.Rt()
        Me.Cartella = New BrariZa.iDatiText()
        Me.pOK = New BrariZa.Bottone(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Sfoglia
        '
        Me.Sfoglia.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Sfoglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sfoglia.Location = New System.Drawing.Point(696, 80)
        Me.Sfoglia.Name = "Sfoglia"
        Me.Sfoglia.Size = New System.Drawing.Size(55, 31)
        Me.Sfoglia.TabIndex = 341
        Me.Sfoglia.Text = "Sfoglia"
        Me.Sfoglia.UseVisualStyleBackColor = True
        '
        'OptDefinitiva
        '
        Me.OptDefinitiva.AutoSize = True
        Me.OptDefinitiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptDefinitiva.Location = New System.Drawing.Point(519, 162)
        Me.OptDefinitiva.Name = "OptDefinitiva"
        Me.OptDefinitiva.Size = New System.Drawing.Size(172, 22)
        Me.OptDefinitiva.TabIndex = 724
        Me.OptDefinitiva.Text = "importazione definitiva"
        Me.OptDefinitiva.UseVisualStyleBackColor = True
        '
        'OptSimulata
        '
        Me.OptSimulata.AutoSize = True
        Me.OptSimulata.Checked = True
        Me.OptSimulata.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptSimulata.Location = New System.Drawing.Point(520, 143)
        Me.OptSimulata.Name = "OptSimulata"
        Me.OptSimulata.Size = New System.Drawing.Size(171, 22)
        Me.OptSimulata.TabIndex = 723
        Me.OptSimulata.TabStop = True
        Me.OptSimulata.Text = "importazione simulata"
        Me.OptSimulata.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(111, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(261, 16)
        Me.Label1.TabIndex = 726
        Me.Label1.Text = "Nella cartella sono presenti n. XXX files xml"
        '
        'CodImportazione
        '
        Me.CodImportazione.BackColor = System.Drawing.Color.Transparent
        Me.CodImportazione.Location = New System.Drawing.Point(12, 34)
        Me.CodImportazione.Name = "CodImportazione"
        Me.CodImportazione.Size = New System.Drawing.Size(679, 31)
        Me.CodImportazione.TabIndex = 722
        Me.CodImportazione.Value = ""
        Me.CodImportazione.zAllineaDx = False
        Me.CodImportazione.zCaption = "Codice Importazione personalizzata"
        Me.CodImportazione.zColoreBlu = False
        Me.CodImportazione.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.CodImportazione.zEsceAncheSeNonEsiste = False
        Me.CodImportazione.zEventoBinocolo = False
        Me.CodImportazione.zINIfile = ""
        Me.CodImportazione.zLunCod = 50
        Me.CodImportazione.zLunLabel = 100
        Me.CodImportazione.zMaiuscolo = True
        Me.CodImportazione.zMaxLength = 32767
        Me.CodImportazione.zNomeCampoDescr = "descrizione"
        Me.CodImportazione.zNomeCampoDescr1 = ""
        Me.CodImportazione.zNomeCampoField = ""
        Me.CodImportazione.zNomeCampoIngresso = "cod"
        Me.CodImportazione.zObbligatorio = False
        Me.CodImportazione.zOrderBy = "utente"
        Me.CodImportazione.zOrdineDescrescente = False
        Me.CodImportazione.zPriorita = 0
        Me.CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='ImportFatXml'"
        Me.CodImportazione.zRsData = ""
        Me.CodImportazione.zSt = Nothing
        Me.CodImportazione.zTipo = GetType(String)
        Me.CodImportazione.zTitolo = "Funzioni Personalizzate 'ImportFatXml'"
        Me.CodImportazione.zToolTipDescrizione = Nothing
        Me.CodImportazione.zTrePt = False
        '
        'Cartella
        '
        Me.Cartella.BackColor = System.Drawing.Color.Transparent
        Me.Cartella.Location = New System.Drawing.Point(14, 77)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.Size = New System.Drawing.Size(679, 38)
        Me.Cartella.TabIndex = 340
        Me.Cartella.Value = ""
        Me.Cartella.zAllineaDx = False
        Me.Cartella.zCaption = "Cartella contenente i files da importare"
        Me.Cartella.zColoreBlu = False
        Me.Cartella.zDimensione = BrariZa.Varie.Dimensioni.medio
        Me.Cartella.zLunLabel = 100
        Me.Cartella.zMaiuscolo = False
        Me.Cartella.zMaxDecimali = -1
        Me.Cartella.zMaxLength = 32767
        Me.Cartella.zMultiLine = False
        Me.Cartella.zNomeCampoField = ""
        Me.Cartella.zNumDecimali = 0
        Me.Cartella.zPriorita = 0
        Me.Cartella.zRsData = ""
        Me.Cartella.zTipo = GetType(String)
        Me.Cartella.zToolTipDescrizione = Nothing
        '
        'pOK
        '
        Me.pOK.AutoSize = True
        Me.pOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.pOK.ForeColor = System.Drawing.Color.Blue
        Me.pOK.Image = CType(resources.GetObject("pOK.Image"), System.Drawing.Image)
        Me.pOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pOK.Location = New System.Drawing.Point(553, 190)
        Me.pOK.Name = "pOK"
        Me.pOK.Size = New System.Drawing.Size(111, 33)
        Me.pOK.TabIndex = 339
        Me.pOK.Text = "Conferma"
        Me.pOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pOK.UseVisualStyleBackColor = True
        Me.pOK.zTipo = BrariZa.Bottone.TipiBottone.AvantiNoF6
        Me.pOK.zTred = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(558, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 12)
        Me.Label4.TabIndex = 732
        Me.Label4.Text = "guarda il contenuto della cartella"
        '
        'ImportazMassivaCorrisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(763, 260)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OptDefinitiva)
        Me.Controls.Add(Me.OptSimulata)
        Me.Controls.Add(Me.CodImportazione)
        Me.Controls.Add(Me.Sfoglia)
        Me.Controls.Add(Me.Cartella)
        Me.Controls.Add(Me.pOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ImportazMassivaCorrisp"
        Me.Text = "Importazione corrispettivi da files xml"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pOK As BrariZa.Bottone
    Friend WithEvents Cartella As BrariZa.iDatiText
    Friend WithEvents Sfoglia As System.Windows.Forms.Button
    Friend WithEvents CodImportazione As BrariZa.Rt
    Friend WithEvents OptDefinitiva As System.Windows.Forms.RadioButton
    Friend WithEvents OptSimulata As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
