Imports MdbSQL
Imports GeneralCls
Imports Extensions
Imports CodStr = Extensions.CodStr
Imports ApriCalcolatrice = Extensions.ApriCalcolatrice
Imports Utility
Imports BrariZa

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zImportazioni
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zImportazioni))
        Me.AnnoX = New BrariZa.Rt
        Me.Label1 = New BrariZa.Label(Me.components)
        Me.PEseguiImportazione = New BrariZa.Bottone(Me.components)
        Me.VisualizzoMessaggi = New BrariZa.iDatiText
        Me.SoloCliForProdotti = New BrariZa.iDatiText
        Me.ContoRiepCli = New BrariZa.Rt
        Me.ContoRiepFor = New BrariZa.Rt
        Me.PanelContiRiep = New System.Windows.Forms.Panel
        Me.Sfoglia1 = New BrariZa.Bottone(Me.components)
        Me.CartellaTI = New BrariZa.iDatiText
        Me.ComboDitte = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.McHelp1 = New BrariZa.McHelp
        Me.Label3 = New System.Windows.Forms.Label
        Me.TR = New BrariZa.iDatiText
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ImportaRegistrazioni = New BrariZa.iDatiText
        Me.pSoloCespiti = New BrariZa.Bottone(Me.components)
        Me.PanelContiRiep.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(32, 246)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(262, 39)
        Me.AnnoX.TabIndex = 5
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Importo la contabilità dell'anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = 3
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 40
        Me.AnnoX.zLunLabel = 140
        Me.AnnoX.zMaiuscolo = True
        Me.AnnoX.zMaxLength = 32767
        Me.AnnoX.zNomeCampoDescr = "anno"
        Me.AnnoX.zNomeCampoDescr1 = ""
        Me.AnnoX.zNomeCampoField = ""
        Me.AnnoX.zNomeCampoIngresso = "anno"
        Me.AnnoX.zObbligatorio = True
        Me.AnnoX.zOrderBy = "anno"
        Me.AnnoX.zOrdineDescrescente = False
        Me.AnnoX.zPriorita = 0
        Me.AnnoX.zRecordSource = "select * from anni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zToolTipDescrizione = Nothing
        Me.AnnoX.zTrePt = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(35, 549)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(694, 18)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.zDimensione = 4
        '
        'PEseguiImportazione
        '
        Me.PEseguiImportazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PEseguiImportazione.ForeColor = System.Drawing.Color.Black
        Me.PEseguiImportazione.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PEseguiImportazione.Location = New System.Drawing.Point(32, 512)
        Me.PEseguiImportazione.Name = "PEseguiImportazione"
        Me.PEseguiImportazione.Size = New System.Drawing.Size(691, 34)
        Me.PEseguiImportazione.TabIndex = 6
        Me.PEseguiImportazione.Text = "Esegui importazione"
        Me.PEseguiImportazione.UseVisualStyleBackColor = True
        Me.PEseguiImportazione.zTipo = 9
        Me.PEseguiImportazione.zTred = False
        '
        'VisualizzoMessaggi
        '
        Me.VisualizzoMessaggi.BackColor = System.Drawing.Color.Transparent
        Me.VisualizzoMessaggi.Location = New System.Drawing.Point(600, 458)
        Me.VisualizzoMessaggi.Name = "VisualizzoMessaggi"
        Me.VisualizzoMessaggi.Size = New System.Drawing.Size(121, 18)
        Me.VisualizzoMessaggi.TabIndex = 56
        Me.VisualizzoMessaggi.Value = ""
        Me.VisualizzoMessaggi.zAllineaDx = False
        Me.VisualizzoMessaggi.zCaption = "Visualizzo segnalazioni"
        Me.VisualizzoMessaggi.zColoreBlu = False
        Me.VisualizzoMessaggi.zDimensione = 5
        Me.VisualizzoMessaggi.zLunLabel = 100
        Me.VisualizzoMessaggi.zMaiuscolo = False
        Me.VisualizzoMessaggi.zMaxDecimali = -1
        Me.VisualizzoMessaggi.zMaxLength = 32767
        Me.VisualizzoMessaggi.zMultiLine = False
        Me.VisualizzoMessaggi.zNomeCampoField = Nothing
        Me.VisualizzoMessaggi.zNumDecimali = 2
        Me.VisualizzoMessaggi.zPriorita = 0
        Me.VisualizzoMessaggi.zRsData = ""
        Me.VisualizzoMessaggi.zTipo = GetType(Boolean)
        Me.VisualizzoMessaggi.zToolTipDescrizione = Nothing
        '
        'SoloCliForProdotti
        '
        Me.SoloCliForProdotti.BackColor = System.Drawing.Color.Transparent
        Me.SoloCliForProdotti.Location = New System.Drawing.Point(32, 174)
        Me.SoloCliForProdotti.Name = "SoloCliForProdotti"
        Me.SoloCliForProdotti.Size = New System.Drawing.Size(358, 65)
        Me.SoloCliForProdotti.TabIndex = 2
        Me.SoloCliForProdotti.Value = ""
        Me.SoloCliForProdotti.zAllineaDx = False
        Me.SoloCliForProdotti.zCaption = "importo solo anagrafiche prodotti, clienti e fornitori (no registrazioni contabil" & _
            "i, causali, piano dei conti, codici iva, ecc.)"
        Me.SoloCliForProdotti.zColoreBlu = False
        Me.SoloCliForProdotti.zDimensione = 3
        Me.SoloCliForProdotti.zLunLabel = 100
        Me.SoloCliForProdotti.zMaiuscolo = False
        Me.SoloCliForProdotti.zMaxDecimali = -1
        Me.SoloCliForProdotti.zMaxLength = 32767
        Me.SoloCliForProdotti.zMultiLine = False
        Me.SoloCliForProdotti.zNomeCampoField = Nothing
        Me.SoloCliForProdotti.zNumDecimali = 2
        Me.SoloCliForProdotti.zPriorita = 0
        Me.SoloCliForProdotti.zRsData = ""
        Me.SoloCliForProdotti.zTipo = GetType(Boolean)
        Me.SoloCliForProdotti.zToolTipDescrizione = Nothing
        '
        'ContoRiepCli
        '
        Me.ContoRiepCli.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepCli.Location = New System.Drawing.Point(3, 3)
        Me.ContoRiepCli.Name = "ContoRiepCli"
        Me.ContoRiepCli.Size = New System.Drawing.Size(538, 23)
        Me.ContoRiepCli.TabIndex = 3
        Me.ContoRiepCli.Value = ""
        Me.ContoRiepCli.zAllineaDx = False
        Me.ContoRiepCli.zCaption = "Conto riepilogativo clienti"
        Me.ContoRiepCli.zColoreBlu = False
        Me.ContoRiepCli.zDimensione = 1
        Me.ContoRiepCli.zEsceAncheSeNonEsiste = False
        Me.ContoRiepCli.zEventoBinocolo = False
        Me.ContoRiepCli.zINIfile = ""
        Me.ContoRiepCli.zLunCod = 60
        Me.ContoRiepCli.zLunLabel = 130
        Me.ContoRiepCli.zMaiuscolo = True
        Me.ContoRiepCli.zMaxLength = 32767
        Me.ContoRiepCli.zNomeCampoDescr = "Descrizione1"
        Me.ContoRiepCli.zNomeCampoDescr1 = ""
        Me.ContoRiepCli.zNomeCampoField = ""
        Me.ContoRiepCli.zNomeCampoIngresso = "cod"
        Me.ContoRiepCli.zObbligatorio = False
        Me.ContoRiepCli.zOrderBy = "cod"
        Me.ContoRiepCli.zOrdineDescrescente = False
        Me.ContoRiepCli.zPriorita = 1
        Me.ContoRiepCli.zRecordSource = ""
        Me.ContoRiepCli.zRsData = ""
        Me.ContoRiepCli.zSt = Nothing
        Me.ContoRiepCli.zTipo = GetType(String)
        Me.ContoRiepCli.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoRiepCli.zToolTipDescrizione = Nothing
        Me.ContoRiepCli.zTrePt = True
        '
        'ContoRiepFor
        '
        Me.ContoRiepFor.BackColor = System.Drawing.Color.Transparent
        Me.ContoRiepFor.Location = New System.Drawing.Point(3, 28)
        Me.ContoRiepFor.Name = "ContoRiepFor"
        Me.ContoRiepFor.Size = New System.Drawing.Size(538, 23)
        Me.ContoRiepFor.TabIndex = 4
        Me.ContoRiepFor.Value = ""
        Me.ContoRiepFor.zAllineaDx = False
        Me.ContoRiepFor.zCaption = "Conto riepilogativo fornitori"
        Me.ContoRiepFor.zColoreBlu = False
        Me.ContoRiepFor.zDimensione = 1
        Me.ContoRiepFor.zEsceAncheSeNonEsiste = False
        Me.ContoRiepFor.zEventoBinocolo = False
        Me.ContoRiepFor.zINIfile = ""
        Me.ContoRiepFor.zLunCod = 60
        Me.ContoRiepFor.zLunLabel = 130
        Me.ContoRiepFor.zMaiuscolo = True
        Me.ContoRiepFor.zMaxLength = 32767
        Me.ContoRiepFor.zNomeCampoDescr = "Descrizione1"
        Me.ContoRiepFor.zNomeCampoDescr1 = ""
        Me.ContoRiepFor.zNomeCampoField = ""
        Me.ContoRiepFor.zNomeCampoIngresso = "cod"
        Me.ContoRiepFor.zObbligatorio = False
        Me.ContoRiepFor.zOrderBy = "cod"
        Me.ContoRiepFor.zOrdineDescrescente = False
        Me.ContoRiepFor.zPriorita = 1
        Me.ContoRiepFor.zRecordSource = ""
        Me.ContoRiepFor.zRsData = ""
        Me.ContoRiepFor.zSt = Nothing
        Me.ContoRiepFor.zTipo = GetType(String)
        Me.ContoRiepFor.zTitolo = "Ricerca Piano dei Conti"
        Me.ContoRiepFor.zToolTipDescrizione = Nothing
        Me.ContoRiepFor.zTrePt = True
        '
        'PanelContiRiep
        '
        Me.PanelContiRiep.Controls.Add(Me.ContoRiepCli)
        Me.PanelContiRiep.Controls.Add(Me.ContoRiepFor)
        Me.PanelContiRiep.Enabled = False
        Me.PanelContiRiep.Location = New System.Drawing.Point(32, 418)
        Me.PanelContiRiep.Name = "PanelContiRiep"
        Me.PanelContiRiep.Size = New System.Drawing.Size(553, 63)
        Me.PanelContiRiep.TabIndex = 113
        '
        'Sfoglia1
        '
        Me.Sfoglia1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Sfoglia1.ForeColor = System.Drawing.Color.Black
        Me.Sfoglia1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Sfoglia1.Location = New System.Drawing.Point(654, 84)
        Me.Sfoglia1.Name = "Sfoglia1"
        Me.Sfoglia1.Size = New System.Drawing.Size(60, 24)
        Me.Sfoglia1.TabIndex = 114
        Me.Sfoglia1.Text = "sfoglia"
        Me.Sfoglia1.UseVisualStyleBackColor = True
        Me.Sfoglia1.zTipo = 7
        Me.Sfoglia1.zTred = False
        '
        'CartellaTI
        '
        Me.CartellaTI.BackColor = System.Drawing.Color.Transparent
        Me.CartellaTI.Location = New System.Drawing.Point(29, 84)
        Me.CartellaTI.Name = "CartellaTI"
        Me.CartellaTI.Size = New System.Drawing.Size(618, 24)
        Me.CartellaTI.TabIndex = 117
        Me.CartellaTI.Value = ""
        Me.CartellaTI.zAllineaDx = False
        Me.CartellaTI.zCaption = "Cartella vecchio WinCoge"
        Me.CartellaTI.zColoreBlu = False
        Me.CartellaTI.zDimensione = 3
        Me.CartellaTI.zLunLabel = 203
        Me.CartellaTI.zMaiuscolo = False
        Me.CartellaTI.zMaxDecimali = -1
        Me.CartellaTI.zMaxLength = 32767
        Me.CartellaTI.zMultiLine = False
        Me.CartellaTI.zNomeCampoField = Nothing
        Me.CartellaTI.zNumDecimali = 2
        Me.CartellaTI.zPriorita = 0
        Me.CartellaTI.zRsData = ""
        Me.CartellaTI.zTipo = GetType(String)
        Me.CartellaTI.zToolTipDescrizione = Nothing
        '
        'ComboDitte
        '
        Me.ComboDitte.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDitte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDitte.FormattingEnabled = True
        Me.ComboDitte.Location = New System.Drawing.Point(232, 135)
        Me.ComboDitte.Name = "ComboDitte"
        Me.ComboDitte.Size = New System.Drawing.Size(309, 24)
        Me.ComboDitte.TabIndex = 127
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(212, 39)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Selezionare la ditta dalla quale importare i dati"
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(27, 12)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(567, 60)
        Me.McHelp1.TabIndex = 129
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "Attenzione: leggi le istruzioni per importare da WinCoge a WinCpge2"
        Me.McHelp1.zDimensione = 3
        Me.McHelp1.zFileDaAprire = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(380, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(378, 77)
        Me.Label3.TabIndex = 130
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'TR
        '
        Me.TR.BackColor = System.Drawing.Color.Transparent
        Me.TR.Location = New System.Drawing.Point(717, 458)
        Me.TR.Name = "TR"
        Me.TR.Size = New System.Drawing.Size(29, 18)
        Me.TR.TabIndex = 131
        Me.TR.Value = ""
        Me.TR.zAllineaDx = False
        Me.TR.zCaption = "TR"
        Me.TR.zColoreBlu = False
        Me.TR.zDimensione = 5
        Me.TR.zLunLabel = 100
        Me.TR.zMaiuscolo = False
        Me.TR.zMaxDecimali = -1
        Me.TR.zMaxLength = 32767
        Me.TR.zMultiLine = False
        Me.TR.zNomeCampoField = Nothing
        Me.TR.zNumDecimali = 2
        Me.TR.zPriorita = 0
        Me.TR.zRsData = ""
        Me.TR.zTipo = GetType(Boolean)
        Me.TR.zToolTipDescrizione = Nothing
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(313, 241)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 36)
        Me.Label4.TabIndex = 132
        Me.Label4.Text = "Se si sceglie di importare le registrazioni, al termine bisogna effettuare approfon" & _
            "diti controlli:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(313, 277)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(445, 138)
        Me.Label5.TabIndex = 133
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'ImportaRegistrazioni
        '
        Me.ImportaRegistrazioni.BackColor = System.Drawing.Color.Transparent
        Me.ImportaRegistrazioni.Location = New System.Drawing.Point(32, 303)
        Me.ImportaRegistrazioni.Name = "ImportaRegistrazioni"
        Me.ImportaRegistrazioni.Size = New System.Drawing.Size(262, 23)
        Me.ImportaRegistrazioni.TabIndex = 134
        Me.ImportaRegistrazioni.Value = ""
        Me.ImportaRegistrazioni.zAllineaDx = False
        Me.ImportaRegistrazioni.zCaption = "Importa anche registrazioni incompatibili"
        Me.ImportaRegistrazioni.zColoreBlu = False
        Me.ImportaRegistrazioni.zDimensione = 2
        Me.ImportaRegistrazioni.zLunLabel = 100
        Me.ImportaRegistrazioni.zMaiuscolo = False
        Me.ImportaRegistrazioni.zMaxDecimali = -1
        Me.ImportaRegistrazioni.zMaxLength = 32767
        Me.ImportaRegistrazioni.zMultiLine = False
        Me.ImportaRegistrazioni.zNomeCampoField = Nothing
        Me.ImportaRegistrazioni.zNumDecimali = 2
        Me.ImportaRegistrazioni.zPriorita = 0
        Me.ImportaRegistrazioni.zRsData = ""
        Me.ImportaRegistrazioni.zTipo = GetType(Boolean)
        Me.ImportaRegistrazioni.zToolTipDescrizione = Nothing
        '
        'pSoloCespiti
        '
        Me.pSoloCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.pSoloCespiti.ForeColor = System.Drawing.Color.Black
        Me.pSoloCespiti.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pSoloCespiti.Location = New System.Drawing.Point(677, 482)
        Me.pSoloCespiti.Name = "pSoloCespiti"
        Me.pSoloCespiti.Size = New System.Drawing.Size(72, 24)
        Me.pSoloCespiti.TabIndex = 135
        Me.pSoloCespiti.Text = "SoloCespiti"
        Me.pSoloCespiti.UseVisualStyleBackColor = True
        Me.pSoloCespiti.zTipo = 7
        Me.pSoloCespiti.zTred = False
        '
        'zImportazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 585)
        Me.Controls.Add(Me.pSoloCespiti)
        Me.Controls.Add(Me.ImportaRegistrazioni)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboDitte)
        Me.Controls.Add(Me.McHelp1)
        Me.Controls.Add(Me.AnnoX)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CartellaTI)
        Me.Controls.Add(Me.VisualizzoMessaggi)
        Me.Controls.Add(Me.Sfoglia1)
        Me.Controls.Add(Me.PanelContiRiep)
        Me.Controls.Add(Me.SoloCliForProdotti)
        Me.Controls.Add(Me.PEseguiImportazione)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "zImportazioni"
        Me.Text = "Importazione dati da WinCoge a TalreDor"
        Me.PanelContiRiep.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents PEseguiImportazione As BrariZa.Bottone
    Friend WithEvents VisualizzoMessaggi As BrariZa.iDatiText
    Friend WithEvents SoloCliForProdotti As BrariZa.iDatiText
    Friend WithEvents ContoRiepCli As BrariZa.Rt
    Friend WithEvents ContoRiepFor As BrariZa.Rt
    Friend WithEvents PanelContiRiep As System.Windows.Forms.Panel
    Friend WithEvents Sfoglia1 As BrariZa.Bottone
    Friend WithEvents CartellaTI As BrariZa.iDatiText
    Friend WithEvents ComboDitte As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TR As BrariZa.iDatiText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImportaRegistrazioni As BrariZa.iDatiText
    Friend WithEvents pSoloCespiti As BrariZa.Bottone
    Private EN As MdbSQL.Mengine = New MdbSQL.Mengine
    Private db As MdbSQL.Mdb = New MdbSQL.Mdb
    Private Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls
    Private Fi As System.IO.StreamWriter
    Dim StrCon As String = ""
    Dim NomeFileCont32 As String = ""
    Dim NomeFileScad32 As String = ""
    Dim CartellaTIContabilita As String = ""
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
End Class
