<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezioneDitta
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
    'E' possibile modificarla in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelezioneDitta))
        Me.ListDitte = New System.Windows.Forms.ListBox()
        Me.btApriLaDittaSelezionata = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDittaSelezionata = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblVersione = New System.Windows.Forms.Label()
        Me.Help = New System.Windows.Forms.Label()
        Me.VideoCorso = New System.Windows.Forms.Label()
        Me.sito = New System.Windows.Forms.Label()
        Me.Aggiorna = New System.Windows.Forms.Label()
        Me.LblLicenza = New System.Windows.Forms.Label()
        Me.LabelStrConn = New System.Windows.Forms.Label()
        Me.LabelNomeDitta = New System.Windows.Forms.Label()
        Me.LabelDirTalreDor = New System.Windows.Forms.Label()
        Me.LabelDirTI = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LeggiContratto = New System.Windows.Forms.Label()
        Me.chiudi = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TalreDorinRete = New System.Windows.Forms.Button()
        Me.GetAcrobatReader = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnBackup = New System.Windows.Forms.Button()
        Me.BtnAggiornaArchivio = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnBackupNuovaVersione = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblSnHd = New System.Windows.Forms.Label()
        Me.Wb1 = New System.Windows.Forms.WebBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WbUpdate = New System.Windows.Forms.WebBrowser()
        Me.MenuDxSuDitta = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuScollegaDataBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCollegaDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuConrfrDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAggiornaDittaEsempioMpu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelDaNoi = New System.Windows.Forms.Label()
        Me.PanelAttendere = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbPermessiCartellaArchivi = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Acquista = New System.Windows.Forms.Label()
        Me.LblLicenze = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuDxSuDitta.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAttendere.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListDitte
        '
        Me.ListDitte.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListDitte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListDitte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListDitte.FormattingEnabled = True
        Me.ListDitte.ItemHeight = 16
        Me.ListDitte.Location = New System.Drawing.Point(9, 22)
        Me.ListDitte.Name = "ListDitte"
        Me.ListDitte.Size = New System.Drawing.Size(352, 144)
        Me.ListDitte.TabIndex = 0
        '
        'btApriLaDittaSelezionata
        '
        Me.btApriLaDittaSelezionata.BackColor = System.Drawing.Color.White
        Me.btApriLaDittaSelezionata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btApriLaDittaSelezionata.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btApriLaDittaSelezionata.Location = New System.Drawing.Point(7, 207)
        Me.btApriLaDittaSelezionata.Name = "btApriLaDittaSelezionata"
        Me.btApriLaDittaSelezionata.Size = New System.Drawing.Size(354, 42)
        Me.btApriLaDittaSelezionata.TabIndex = 0
        Me.btApriLaDittaSelezionata.Text = "Apri la ditta selezionata"
        Me.btApriLaDittaSelezionata.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button2.Location = New System.Drawing.Point(7, 251)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(354, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "imposta predefinito"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Visible = False
        '
        'LblDittaSelezionata
        '
        Me.LblDittaSelezionata.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDittaSelezionata.ForeColor = System.Drawing.Color.Blue
        Me.LblDittaSelezionata.Location = New System.Drawing.Point(120, 182)
        Me.LblDittaSelezionata.Name = "LblDittaSelezionata"
        Me.LblDittaSelezionata.Size = New System.Drawing.Size(239, 23)
        Me.LblDittaSelezionata.TabIndex = 5
        Me.LblDittaSelezionata.Text = "LblDittaSelezionata"
        Me.LblDittaSelezionata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(497, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Versione"
        '
        'LblVersione
        '
        Me.LblVersione.AutoSize = True
        Me.LblVersione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersione.Location = New System.Drawing.Point(557, 100)
        Me.LblVersione.Name = "LblVersione"
        Me.LblVersione.Size = New System.Drawing.Size(80, 16)
        Me.LblVersione.TabIndex = 9
        Me.LblVersione.Text = "LblVersione"
        '
        'Help
        '
        Me.Help.BackColor = System.Drawing.Color.Transparent
        Me.Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help.ForeColor = System.Drawing.Color.Sienna
        Me.Help.Location = New System.Drawing.Point(8, 285)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(198, 20)
        Me.Help.TabIndex = 41
        Me.Help.Text = "istruzioni per iniziare"
        Me.Help.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VideoCorso
        '
        Me.VideoCorso.BackColor = System.Drawing.Color.Transparent
        Me.VideoCorso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VideoCorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VideoCorso.ForeColor = System.Drawing.Color.Sienna
        Me.VideoCorso.Location = New System.Drawing.Point(8, 308)
        Me.VideoCorso.Name = "VideoCorso"
        Me.VideoCorso.Size = New System.Drawing.Size(198, 20)
        Me.VideoCorso.TabIndex = 40
        Me.VideoCorso.Text = "video corso"
        Me.VideoCorso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sito
        '
        Me.sito.BackColor = System.Drawing.Color.Transparent
        Me.sito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.sito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sito.ForeColor = System.Drawing.Color.Sienna
        Me.sito.Location = New System.Drawing.Point(8, 329)
        Me.sito.Name = "sito"
        Me.sito.Size = New System.Drawing.Size(197, 20)
        Me.sito.TabIndex = 39
        Me.sito.Text = "vai al sito"
        Me.sito.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Aggiorna
        '
        Me.Aggiorna.BackColor = System.Drawing.Color.Transparent
        Me.Aggiorna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Aggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aggiorna.ForeColor = System.Drawing.Color.Sienna
        Me.Aggiorna.Location = New System.Drawing.Point(8, 264)
        Me.Aggiorna.Name = "Aggiorna"
        Me.Aggiorna.Size = New System.Drawing.Size(197, 21)
        Me.Aggiorna.TabIndex = 38
        Me.Aggiorna.Text = "scarica l'ultima versione"
        Me.Aggiorna.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLicenza
        '
        Me.LblLicenza.Font = New System.Drawing.Font("Microsoft YaHei", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLicenza.Location = New System.Drawing.Point(1399, 124)
        Me.LblLicenza.Name = "LblLicenza"
        Me.LblLicenza.Size = New System.Drawing.Size(185, 143)
        Me.LblLicenza.TabIndex = 1
        Me.LblLicenza.Text = "TalreDor è in esecuzione in modalità shareware / licenza valida ...."
        Me.LblLicenza.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelStrConn
        '
        Me.LabelStrConn.AutoSize = True
        Me.LabelStrConn.ForeColor = System.Drawing.Color.Silver
        Me.LabelStrConn.Location = New System.Drawing.Point(557, 435)
        Me.LabelStrConn.Name = "LabelStrConn"
        Me.LabelStrConn.Size = New System.Drawing.Size(71, 13)
        Me.LabelStrConn.TabIndex = 49
        Me.LabelStrConn.Text = "LabelStrConn"
        Me.LabelStrConn.Visible = False
        '
        'LabelNomeDitta
        '
        Me.LabelNomeDitta.AutoSize = True
        Me.LabelNomeDitta.ForeColor = System.Drawing.Color.Silver
        Me.LabelNomeDitta.Location = New System.Drawing.Point(736, 438)
        Me.LabelNomeDitta.Name = "LabelNomeDitta"
        Me.LabelNomeDitta.Size = New System.Drawing.Size(83, 13)
        Me.LabelNomeDitta.TabIndex = 48
        Me.LabelNomeDitta.Text = "LabelNomeDitta"
        Me.LabelNomeDitta.Visible = False
        '
        'LabelDirTalreDor
        '
        Me.LabelDirTalreDor.AutoSize = True
        Me.LabelDirTalreDor.ForeColor = System.Drawing.Color.Silver
        Me.LabelDirTalreDor.Location = New System.Drawing.Point(634, 435)
        Me.LabelDirTalreDor.Name = "LabelDirTalreDor"
        Me.LabelDirTalreDor.Size = New System.Drawing.Size(96, 13)
        Me.LabelDirTalreDor.TabIndex = 47
        Me.LabelDirTalreDor.Text = "LabelDirTalreDor"
        Me.LabelDirTalreDor.Visible = False
        '
        'LabelDirTI
        '
        Me.LabelDirTI.ForeColor = System.Drawing.Color.Black
        Me.LabelDirTI.Location = New System.Drawing.Point(7, 435)
        Me.LabelDirTI.Name = "LabelDirTI"
        Me.LabelDirTI.Size = New System.Drawing.Size(819, 18)
        Me.LabelDirTI.TabIndex = 46
        Me.LabelDirTI.Text = "gli archivi di TalreDor si trovano nella cartella: "
        Me.LabelDirTI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(828, 398)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(751, 103)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LeggiContratto
        '
        Me.LeggiContratto.AutoSize = True
        Me.LeggiContratto.BackColor = System.Drawing.Color.Transparent
        Me.LeggiContratto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LeggiContratto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeggiContratto.ForeColor = System.Drawing.Color.Sienna
        Me.LeggiContratto.Location = New System.Drawing.Point(9, 151)
        Me.LeggiContratto.Name = "LeggiContratto"
        Me.LeggiContratto.Size = New System.Drawing.Size(196, 16)
        Me.LeggiContratto.TabIndex = 44
        Me.LeggiContratto.Text = "leggi il contratto di licenza d'uso"
        Me.LeggiContratto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chiudi
        '
        Me.chiudi.Location = New System.Drawing.Point(769, 12)
        Me.chiudi.Name = "chiudi"
        Me.chiudi.Size = New System.Drawing.Size(57, 23)
        Me.chiudi.TabIndex = 53
        Me.chiudi.Text = "chiudi"
        Me.chiudi.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(611, 119)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(215, 313)
        Me.Panel3.TabIndex = 50
        '
        'TalreDorinRete
        '
        Me.TalreDorinRete.ForeColor = System.Drawing.Color.MidnightBlue
        Me.TalreDorinRete.Location = New System.Drawing.Point(1403, 356)
        Me.TalreDorinRete.Name = "TalreDorinRete"
        Me.TalreDorinRete.Size = New System.Drawing.Size(184, 23)
        Me.TalreDorinRete.TabIndex = 12
        Me.TalreDorinRete.Text = "cambia impostazioni server/client"
        Me.TalreDorinRete.UseVisualStyleBackColor = True
        '
        'GetAcrobatReader
        '
        Me.GetAcrobatReader.BackColor = System.Drawing.Color.Transparent
        Me.GetAcrobatReader.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GetAcrobatReader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetAcrobatReader.ForeColor = System.Drawing.Color.Sienna
        Me.GetAcrobatReader.Location = New System.Drawing.Point(24, 414)
        Me.GetAcrobatReader.Name = "GetAcrobatReader"
        Me.GetAcrobatReader.Size = New System.Drawing.Size(173, 20)
        Me.GetAcrobatReader.TabIndex = 51
        Me.GetAcrobatReader.Text = "scarica acrobat reader"
        Me.GetAcrobatReader.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GetAcrobatReader.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BtnBackup)
        Me.Panel4.Controls.Add(Me.BtnAggiornaArchivio)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.LblDittaSelezionata)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.ListDitte)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.btApriLaDittaSelezionata)
        Me.Panel4.Location = New System.Drawing.Point(1020, 119)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(373, 315)
        Me.Panel4.TabIndex = 51
        '
        'BtnBackup
        '
        Me.BtnBackup.BackColor = System.Drawing.Color.White
        Me.BtnBackup.ForeColor = System.Drawing.Color.MidnightBlue
        Me.BtnBackup.Location = New System.Drawing.Point(7, 281)
        Me.BtnBackup.Name = "BtnBackup"
        Me.BtnBackup.Size = New System.Drawing.Size(354, 23)
        Me.BtnBackup.TabIndex = 11
        Me.BtnBackup.Text = "Backup (copia/ripristina archivi)"
        Me.BtnBackup.UseVisualStyleBackColor = False
        '
        'BtnAggiornaArchivio
        '
        Me.BtnAggiornaArchivio.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAggiornaArchivio.Location = New System.Drawing.Point(13, 216)
        Me.BtnAggiornaArchivio.Name = "BtnAggiornaArchivio"
        Me.BtnAggiornaArchivio.Size = New System.Drawing.Size(45, 28)
        Me.BtnAggiornaArchivio.TabIndex = 10
        Me.BtnAggiornaArchivio.Text = "Aggiorna Archivio"
        Me.BtnAggiornaArchivio.UseVisualStyleBackColor = True
        Me.BtnAggiornaArchivio.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 23)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "ditta selezionata"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(78, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(229, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "seleziona la ditta sulla quale lavorare"
        '
        'BtnBackupNuovaVersione
        '
        Me.BtnBackupNuovaVersione.BackColor = System.Drawing.Color.LightSalmon
        Me.BtnBackupNuovaVersione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBackupNuovaVersione.Location = New System.Drawing.Point(72, 435)
        Me.BtnBackupNuovaVersione.Name = "BtnBackupNuovaVersione"
        Me.BtnBackupNuovaVersione.Size = New System.Drawing.Size(108, 51)
        Me.BtnBackupNuovaVersione.TabIndex = 12
        Me.BtnBackupNuovaVersione.TabStop = False
        Me.BtnBackupNuovaVersione.Text = "&Backup per pubblicare nuova versione"
        Me.BtnBackupNuovaVersione.UseVisualStyleBackColor = False
        Me.BtnBackupNuovaVersione.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 383)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "numero seriale"
        '
        'LblSnHd
        '
        Me.LblSnHd.AutoSize = True
        Me.LblSnHd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblSnHd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSnHd.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblSnHd.Location = New System.Drawing.Point(83, 383)
        Me.LblSnHd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSnHd.Name = "LblSnHd"
        Me.LblSnHd.Size = New System.Drawing.Size(67, 16)
        Me.LblSnHd.TabIndex = 54
        Me.LblSnHd.Text = "LblSnHd"
        '
        'Wb1
        '
        Me.Wb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Wb1.Location = New System.Drawing.Point(0, 0)
        Me.Wb1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Wb1.Name = "Wb1"
        Me.Wb1.Size = New System.Drawing.Size(814, 140)
        Me.Wb1.TabIndex = 56
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Wb1)
        Me.Panel1.Location = New System.Drawing.Point(10, 483)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(816, 142)
        Me.Panel1.TabIndex = 57
        '
        'WbUpdate
        '
        Me.WbUpdate.Location = New System.Drawing.Point(733, 71)
        Me.WbUpdate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WbUpdate.Name = "WbUpdate"
        Me.WbUpdate.Size = New System.Drawing.Size(89, 42)
        Me.WbUpdate.TabIndex = 58
        Me.WbUpdate.Visible = False
        '
        'MenuDxSuDitta
        '
        Me.MenuDxSuDitta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuScollegaDataBase, Me.MenuCollegaDatabase, Me.MenuConrfrDB, Me.MenuAggiornaDittaEsempioMpu})
        Me.MenuDxSuDitta.Name = "MenuDxSuDitta"
        Me.MenuDxSuDitta.Size = New System.Drawing.Size(247, 92)
        '
        'MenuScollegaDataBase
        '
        Me.MenuScollegaDataBase.Name = "MenuScollegaDataBase"
        Me.MenuScollegaDataBase.Size = New System.Drawing.Size(246, 22)
        Me.MenuScollegaDataBase.Text = "Scollega DataBase"
        '
        'MenuCollegaDatabase
        '
        Me.MenuCollegaDatabase.Name = "MenuCollegaDatabase"
        Me.MenuCollegaDatabase.Size = New System.Drawing.Size(246, 22)
        Me.MenuCollegaDatabase.Text = "Collega DataBase"
        '
        'MenuConrfrDB
        '
        Me.MenuConrfrDB.Name = "MenuConrfrDB"
        Me.MenuConrfrDB.Size = New System.Drawing.Size(246, 22)
        Me.MenuConrfrDB.Text = "Aggiornamento archivi"
        '
        'MenuAggiornaDittaEsempioMpu
        '
        Me.MenuAggiornaDittaEsempioMpu.Name = "MenuAggiornaDittaEsempioMpu"
        Me.MenuAggiornaDittaEsempioMpu.Size = New System.Drawing.Size(246, 22)
        Me.MenuAggiornaDittaEsempioMpu.Text = "Aggiorna DittaEsempio + Mpu"
        Me.MenuAggiornaDittaEsempioMpu.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.LogoSqlServer
        Me.PictureBox3.Location = New System.Drawing.Point(10, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(68, 61)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 60
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.LogoGrande
        Me.PictureBox2.Location = New System.Drawing.Point(983, 12)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(438, 97)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 51
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.windows10
        Me.PictureBox1.Location = New System.Drawing.Point(10, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(58, 34)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'LabelDaNoi
        '
        Me.LabelDaNoi.BackColor = System.Drawing.Color.LightSalmon
        Me.LabelDaNoi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDaNoi.Location = New System.Drawing.Point(13, 444)
        Me.LabelDaNoi.Name = "LabelDaNoi"
        Me.LabelDaNoi.Size = New System.Drawing.Size(56, 22)
        Me.LabelDaNoi.TabIndex = 61
        Me.LabelDaNoi.Text = "DaNoi"
        Me.LabelDaNoi.Visible = False
        '
        'PanelAttendere
        '
        Me.PanelAttendere.BackColor = System.Drawing.Color.Orange
        Me.PanelAttendere.Controls.Add(Me.Label8)
        Me.PanelAttendere.Controls.Add(Me.Label4)
        Me.PanelAttendere.Location = New System.Drawing.Point(372, 466)
        Me.PanelAttendere.Name = "PanelAttendere"
        Me.PanelAttendere.Size = New System.Drawing.Size(407, 182)
        Me.PanelAttendere.TabIndex = 62
        Me.PanelAttendere.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(401, 20)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Label8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(353, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Attendere. Aggiornamento archivi ...."
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Lime
        Me.Label14.Location = New System.Drawing.Point(753, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(10, 13)
        Me.Label14.TabIndex = 63
        Me.Label14.Visible = False
        '
        'lbPermessiCartellaArchivi
        '
        Me.lbPermessiCartellaArchivi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPermessiCartellaArchivi.ForeColor = System.Drawing.Color.Red
        Me.lbPermessiCartellaArchivi.Location = New System.Drawing.Point(10, 466)
        Me.lbPermessiCartellaArchivi.Name = "lbPermessiCartellaArchivi"
        Me.lbPermessiCartellaArchivi.Size = New System.Drawing.Size(812, 16)
        Me.lbPermessiCartellaArchivi.TabIndex = 64
        Me.lbPermessiCartellaArchivi.Text = "MANCANO I PERMESSI COMPLETI"
        Me.lbPermessiCartellaArchivi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbPermessiCartellaArchivi.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(199, 438)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 65
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Acquista
        '
        Me.Acquista.BackColor = System.Drawing.Color.Transparent
        Me.Acquista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Acquista.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Acquista.ForeColor = System.Drawing.Color.Red
        Me.Acquista.Location = New System.Drawing.Point(8, 180)
        Me.Acquista.Name = "Acquista"
        Me.Acquista.Size = New System.Drawing.Size(206, 41)
        Me.Acquista.TabIndex = 52
        Me.Acquista.Text = "acquista/aggiungi licenza..."
        Me.Acquista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblLicenze
        '
        Me.LblLicenze.BackColor = System.Drawing.Color.Transparent
        Me.LblLicenze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblLicenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLicenze.ForeColor = System.Drawing.Color.Sienna
        Me.LblLicenze.Location = New System.Drawing.Point(8, 227)
        Me.LblLicenze.Name = "LblLicenze"
        Me.LblLicenze.Size = New System.Drawing.Size(198, 20)
        Me.LblLicenze.TabIndex = 56
        Me.LblLicenze.Text = "inserisci licenze"
        Me.LblLicenze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NewSelezioneDitta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1599, 637)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TalreDorinRete)
        Me.Controls.Add(Me.LblLicenza)
        Me.Controls.Add(Me.LblLicenze)
        Me.Controls.Add(Me.BtnBackupNuovaVersione)
        Me.Controls.Add(Me.Acquista)
        Me.Controls.Add(Me.GetAcrobatReader)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbPermessiCartellaArchivi)
        Me.Controls.Add(Me.Aggiorna)
        Me.Controls.Add(Me.LabelStrConn)
        Me.Controls.Add(Me.VideoCorso)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Help)
        Me.Controls.Add(Me.PanelAttendere)
        Me.Controls.Add(Me.sito)
        Me.Controls.Add(Me.LeggiContratto)
        Me.Controls.Add(Me.LblSnHd)
        Me.Controls.Add(Me.LabelDirTalreDor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelDaNoi)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelNomeDitta)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.WbUpdate)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblVersione)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.LabelDirTI)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.chiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewSelezioneDitta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalreDor"
        Me.TopMost = True
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.MenuDxSuDitta.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAttendere.ResumeLayout(False)
        Me.PanelAttendere.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListDitte As System.Windows.Forms.ListBox
    Friend WithEvents btApriLaDittaSelezionata As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblDittaSelezionata As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblVersione As System.Windows.Forms.Label
    Friend WithEvents Help As System.Windows.Forms.Label
    Friend WithEvents VideoCorso As System.Windows.Forms.Label
    Friend WithEvents sito As System.Windows.Forms.Label
    Friend WithEvents Aggiorna As System.Windows.Forms.Label
    Friend WithEvents LblLicenza As System.Windows.Forms.Label
    Friend WithEvents LabelStrConn As System.Windows.Forms.Label
    Friend WithEvents LabelNomeDitta As System.Windows.Forms.Label
    Friend WithEvents LabelDirTalreDor As System.Windows.Forms.Label
    Friend WithEvents LabelDirTI As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LeggiContratto As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chiudi As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblSnHd As System.Windows.Forms.Label
    Friend WithEvents BtnAggiornaArchivio As System.Windows.Forms.Button
    Friend WithEvents Wb1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents WbUpdate As System.Windows.Forms.WebBrowser
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuDxSuDitta As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuScollegaDataBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCollegaDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnBackup As System.Windows.Forms.Button
    Friend WithEvents MenuConrfrDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuAggiornaDittaEsempioMpu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnBackupNuovaVersione As System.Windows.Forms.Button
    Friend WithEvents LabelDaNoi As System.Windows.Forms.Label
    Friend WithEvents PanelAttendere As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbPermessiCartellaArchivi As System.Windows.Forms.Label
    Friend WithEvents GetAcrobatReader As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Acquista As System.Windows.Forms.Label
    Friend WithEvents LblLicenze As System.Windows.Forms.Label
    Friend WithEvents TalreDorinRete As System.Windows.Forms.Button
End Class
