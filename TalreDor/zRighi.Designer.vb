<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zRighi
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
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zRighi))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.PElimina = New BrariZa.Bottone(Me.components)
        Me.PConferma = New BrariZa.Bottone(Me.components)
        Me.TabControlInserimentoDati = New BrariZa.McTab()
        Me.TabDati1 = New BrariZa.McTabPage(Me.components)
        Me.Frame99 = New BrariZa.Frame()
        Me.PanelRigoAnnoTipo = New System.Windows.Forms.Panel()
        Me.Tipo = New BrariZa.iDatiText()
        Me.Anno = New BrariZa.iDatiText()
        Me.Note = New BrariZa.iDatiText()
        Me.Cod = New BrariZa.iDatiText()
        Me.Descrizione = New BrariZa.iDatiText()
        Me.PanelImpIva = New System.Windows.Forms.Panel()
        Me.IvaInd = New BrariZa.iDatiText()
        Me.ImponibileInd = New BrariZa.iDatiText()
        Me.Iva = New BrariZa.iDatiText()
        Me.Imponibile = New BrariZa.iDatiText()
        Me.CkImponibile = New BrariZa.iDatiText()
        Me.CkIvaInd = New BrariZa.iDatiText()
        Me.CkImponibileInd = New BrariZa.iDatiText()
        Me.CkIva = New BrariZa.iDatiText()
        Me.PanelFormula = New System.Windows.Forms.Panel()
        Me.Formula = New BrariZa.iDatiText()
        Me.Rigo = New BrariZa.Rt()
        Me.FrameRigaX = New BrariZa.Frame()
        Me.SplitPay = New BrariZa.iDatiText()
        Me.TipoRiva = New BrariZa.Rt()
        Me.CodIva = New BrariZa.Rt()
        Me.NoteR = New BrariZa.iDatiText()
        Me.pEliminaRigaX = New BrariZa.Bottone(Me.components)
        Me.PConfermaRigaX = New BrariZa.Bottone(Me.components)
        Me.Posi = New BrariZa.iDatiText()
        Me.PNuovaRigaX = New BrariZa.Bottone(Me.components)
        Me.GrigliaRigheX = New BrariZa.GrigliaX()
        Me.McHelp2 = New BrariZa.McHelp()
        Me.Fisso = New BrariZa.iDatiText()
        Me.McTabPage1 = New BrariZa.McTabPage(Me.components)
        Me.TabDati2 = New BrariZa.McTabPage(Me.components)
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.LabelMultiLine1 = New BrariZa.LabelMultiLine()
        Me.Frame2 = New BrariZa.Frame()
        Me.Frame6 = New BrariZa.Frame()
        Me.pDuplica = New System.Windows.Forms.Button()
        Me.Frame5 = New BrariZa.Frame()
        Me.pEliminaRighiEcollegamenti = New System.Windows.Forms.Button()
        Me.Frame1 = New BrariZa.Frame()
        Me.pNuovo = New System.Windows.Forms.Button()
        Me.pAbilita = New System.Windows.Forms.Button()
        Me.AnnoX = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.Frame3 = New BrariZa.Frame()
        Me.btnVisualizza = New System.Windows.Forms.Button()
        Me.pApri = New System.Windows.Forms.Button()
        Me.Rt1 = New BrariZa.Rt()
        Me.TabControl1.SuspendLayout()
        Me.TabInserimentoDati.SuspendLayout()
        Me.TabControlInserimentoDati.SuspendLayout()
        Me.TabDati1.SuspendLayout()
        Me.Frame99.SuspendLayout()
        Me.PanelRigoAnnoTipo.SuspendLayout()
        Me.PanelImpIva.SuspendLayout()
        Me.PanelFormula.SuspendLayout()
        Me.FrameRigaX.SuspendLayout()
        Me.TabNuovoApri.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(9, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(741, 572)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Controls.Add(Me.PElimina)
        Me.TabInserimentoDati.Controls.Add(Me.PConferma)
        Me.TabInserimentoDati.Controls.Add(Me.TabControlInserimentoDati)
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(737, 549)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'PElimina
        '
        Me.PElimina.AutoSize = True
        Me.PElimina.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.PElimina.ForeColor = System.Drawing.Color.Blue
        Me.PElimina.Image = CType(resources.GetObject("PElimina.Image"), System.Drawing.Image)
        Me.PElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PElimina.Location = New System.Drawing.Point(590, 479)
        Me.PElimina.Name = "PElimina"
        Me.PElimina.Size = New System.Drawing.Size(90, 33)
        Me.PElimina.TabIndex = 122
        Me.PElimina.Text = "Elimina"
        Me.PElimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PElimina.UseVisualStyleBackColor = True
        Me.PElimina.zTipo = BrariZa.Bottone.TipiBottone.Annulla
        Me.PElimina.zTred = False
        '
        'PConferma
        '
        Me.PConferma.AutoSize = True
        Me.PConferma.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PConferma.ForeColor = System.Drawing.Color.Blue
        Me.PConferma.Image = CType(resources.GetObject("PConferma.Image"), System.Drawing.Image)
        Me.PConferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConferma.Location = New System.Drawing.Point(498, 479)
        Me.PConferma.Name = "PConferma"
        Me.PConferma.Size = New System.Drawing.Size(86, 33)
        Me.PConferma.TabIndex = 121
        Me.PConferma.Text = "Salva"
        Me.PConferma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PConferma.UseVisualStyleBackColor = True
        Me.PConferma.zTipo = BrariZa.Bottone.TipiBottone.Registra
        Me.PConferma.zTred = False
        '
        'TabControlInserimentoDati
        '
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati1)
        Me.TabControlInserimentoDati.Controls.Add(Me.McTabPage1)
        Me.TabControlInserimentoDati.Controls.Add(Me.TabDati2)
        Me.TabControlInserimentoDati.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControlInserimentoDati.Location = New System.Drawing.Point(3, 3)
        Me.TabControlInserimentoDati.Name = "TabControlInserimentoDati"
        Me.TabControlInserimentoDati.Size = New System.Drawing.Size(728, 491)
        Me.TabControlInserimentoDati.TabIndex = 120
        Me.TabControlInserimentoDati.zAlign = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlInserimentoDati.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControlInserimentoDati.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControlInserimentoDati.zMaxHeightTab = 65
        Me.TabControlInserimentoDati.zMaxWidthTab = 10000
        Me.TabControlInserimentoDati.zPages.AddRange(New BrariZa.McTabPage() {Me.TabDati1, Me.TabDati2, Me.McTabPage1})
        Me.TabControlInserimentoDati.zTred = False
        '
        'TabDati1
        '
        Me.TabDati1.Controls.Add(Me.Frame99)
        Me.TabDati1.Location = New System.Drawing.Point(2, 2)
        Me.TabDati1.Name = "TabDati1"
        Me.TabDati1.Size = New System.Drawing.Size(724, 468)
        Me.TabDati1.TabIndex = 0
        Me.TabDati1.zEnabled = True
        Me.TabDati1.zText = "dati"
        Me.TabDati1.zVisible = True
        '
        'Frame99
        '
        Me.Frame99.Controls.Add(Me.PanelRigoAnnoTipo)
        Me.Frame99.Controls.Add(Me.PanelImpIva)
        Me.Frame99.Controls.Add(Me.PanelFormula)
        Me.Frame99.Controls.Add(Me.FrameRigaX)
        Me.Frame99.Controls.Add(Me.PNuovaRigaX)
        Me.Frame99.Controls.Add(Me.GrigliaRigheX)
        Me.Frame99.Controls.Add(Me.McHelp2)
        Me.Frame99.Controls.Add(Me.Fisso)
        Me.Frame99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame99.Location = New System.Drawing.Point(4, 4)
        Me.Frame99.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame99.Name = "Frame99"
        Me.Frame99.Size = New System.Drawing.Size(714, 454)
        Me.Frame99.TabIndex = 56
        Me.Frame99.zCaption = ""
        Me.Frame99.zColore = System.Drawing.Color.Transparent
        Me.Frame99.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame99.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame99.zSpessoreBordo = 0
        Me.Frame99.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame99.zTred = False
        '
        'PanelRigoAnnoTipo
        '
        Me.PanelRigoAnnoTipo.Controls.Add(Me.Tipo)
        Me.PanelRigoAnnoTipo.Controls.Add(Me.Anno)
        Me.PanelRigoAnnoTipo.Controls.Add(Me.Note)
        Me.PanelRigoAnnoTipo.Controls.Add(Me.Cod)
        Me.PanelRigoAnnoTipo.Controls.Add(Me.Descrizione)
        Me.PanelRigoAnnoTipo.Location = New System.Drawing.Point(9, 63)
        Me.PanelRigoAnnoTipo.Name = "PanelRigoAnnoTipo"
        Me.PanelRigoAnnoTipo.Size = New System.Drawing.Size(494, 142)
        Me.PanelRigoAnnoTipo.TabIndex = 333
        '
        'Tipo
        '
        Me.Tipo.BackColor = System.Drawing.Color.Transparent
        Me.Tipo.Location = New System.Drawing.Point(285, 3)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(100, 24)
        Me.Tipo.TabIndex = 226
        Me.Tipo.Value = ""
        Me.Tipo.zAllineaDx = False
        Me.Tipo.zCaption = "Tipo"
        Me.Tipo.zColoreBlu = False
        Me.Tipo.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Tipo.zLunLabel = 30
        Me.Tipo.zMaiuscolo = False
        Me.Tipo.zMaxDecimali = -1
        Me.Tipo.zMaxLength = 32767
        Me.Tipo.zMultiLine = False
        Me.Tipo.zNomeCampoField = Nothing
        Me.Tipo.zNumDecimali = 2
        Me.Tipo.zPriorita = 0
        Me.Tipo.zRsData = "TaInte"
        Me.Tipo.zTipo = GetType(String)
        '
        'Anno
        '
        Me.Anno.BackColor = System.Drawing.Color.Transparent
        Me.Anno.Location = New System.Drawing.Point(180, 3)
        Me.Anno.Name = "Anno"
        Me.Anno.Size = New System.Drawing.Size(72, 24)
        Me.Anno.TabIndex = 220
        Me.Anno.Value = ""
        Me.Anno.zAllineaDx = False
        Me.Anno.zCaption = "Anno"
        Me.Anno.zColoreBlu = False
        Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Anno.zLunLabel = 30
        Me.Anno.zMaiuscolo = False
        Me.Anno.zMaxDecimali = -1
        Me.Anno.zMaxLength = 32767
        Me.Anno.zMultiLine = False
        Me.Anno.zNomeCampoField = Nothing
        Me.Anno.zNumDecimali = 2
        Me.Anno.zPriorita = 0
        Me.Anno.zRsData = "TaInte"
        Me.Anno.zTipo = GetType(Short)
        '
        'Note
        '
        Me.Note.BackColor = System.Drawing.Color.Transparent
        Me.Note.Location = New System.Drawing.Point(5, 90)
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(485, 46)
        Me.Note.TabIndex = 219
        Me.Note.Value = ""
        Me.Note.zAllineaDx = False
        Me.Note.zCaption = "Note"
        Me.Note.zColoreBlu = False
        Me.Note.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Note.zLunLabel = 60
        Me.Note.zMaiuscolo = False
        Me.Note.zMaxDecimali = -1
        Me.Note.zMaxLength = 32767
        Me.Note.zMultiLine = True
        Me.Note.zNomeCampoField = Nothing
        Me.Note.zNumDecimali = 2
        Me.Note.zPriorita = 0
        Me.Note.zRsData = "TaInte"
        Me.Note.zTipo = GetType(String)
        '
        'Cod
        '
        Me.Cod.BackColor = System.Drawing.Color.Transparent
        Me.Cod.Location = New System.Drawing.Point(7, 3)
        Me.Cod.Name = "Cod"
        Me.Cod.Size = New System.Drawing.Size(167, 24)
        Me.Cod.TabIndex = 100
        Me.Cod.Value = ""
        Me.Cod.zAllineaDx = False
        Me.Cod.zCaption = "Rigo"
        Me.Cod.zColoreBlu = False
        Me.Cod.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.Cod.zLunLabel = 60
        Me.Cod.zMaiuscolo = True
        Me.Cod.zMaxDecimali = -1
        Me.Cod.zMaxLength = 32767
        Me.Cod.zMultiLine = False
        Me.Cod.zNomeCampoField = ""
        Me.Cod.zNumDecimali = 0
        Me.Cod.zPriorita = 0
        Me.Cod.zRsData = "TaInte"
        Me.Cod.zTipo = GetType(String)
        '
        'Descrizione
        '
        Me.Descrizione.BackColor = System.Drawing.Color.Transparent
        Me.Descrizione.Location = New System.Drawing.Point(5, 32)
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.Size = New System.Drawing.Size(485, 52)
        Me.Descrizione.TabIndex = 101
        Me.Descrizione.Value = ""
        Me.Descrizione.zAllineaDx = False
        Me.Descrizione.zCaption = "Descrizione"
        Me.Descrizione.zColoreBlu = False
        Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Descrizione.zLunLabel = 60
        Me.Descrizione.zMaiuscolo = False
        Me.Descrizione.zMaxDecimali = -1
        Me.Descrizione.zMaxLength = 32767
        Me.Descrizione.zMultiLine = True
        Me.Descrizione.zNomeCampoField = Nothing
        Me.Descrizione.zNumDecimali = 2
        Me.Descrizione.zPriorita = 0
        Me.Descrizione.zRsData = "TaInte"
        Me.Descrizione.zTipo = GetType(String)
        '
        'PanelImpIva
        '
        Me.PanelImpIva.BackColor = System.Drawing.SystemColors.Control
        Me.PanelImpIva.Controls.Add(Me.IvaInd)
        Me.PanelImpIva.Controls.Add(Me.ImponibileInd)
        Me.PanelImpIva.Controls.Add(Me.Iva)
        Me.PanelImpIva.Controls.Add(Me.Imponibile)
        Me.PanelImpIva.Controls.Add(Me.CkImponibile)
        Me.PanelImpIva.Controls.Add(Me.CkIvaInd)
        Me.PanelImpIva.Controls.Add(Me.CkImponibileInd)
        Me.PanelImpIva.Controls.Add(Me.CkIva)
        Me.PanelImpIva.Location = New System.Drawing.Point(519, 85)
        Me.PanelImpIva.Name = "PanelImpIva"
        Me.PanelImpIva.Size = New System.Drawing.Size(180, 92)
        Me.PanelImpIva.TabIndex = 331
        '
        'IvaInd
        '
        Me.IvaInd.BackColor = System.Drawing.Color.Transparent
        Me.IvaInd.Location = New System.Drawing.Point(109, 66)
        Me.IvaInd.Name = "IvaInd"
        Me.IvaInd.Size = New System.Drawing.Size(66, 20)
        Me.IvaInd.TabIndex = 224
        Me.IvaInd.Value = ""
        Me.IvaInd.zAllineaDx = False
        Me.IvaInd.zCaption = "Iva Ind."
        Me.IvaInd.zColoreBlu = False
        Me.IvaInd.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.IvaInd.zLunLabel = 0
        Me.IvaInd.zMaiuscolo = False
        Me.IvaInd.zMaxDecimali = -1
        Me.IvaInd.zMaxLength = 32767
        Me.IvaInd.zMultiLine = False
        Me.IvaInd.zNomeCampoField = Nothing
        Me.IvaInd.zNumDecimali = 2
        Me.IvaInd.zPriorita = 0
        Me.IvaInd.zRsData = "TaInte"
        Me.IvaInd.zTipo = GetType(Decimal)
        '
        'ImponibileInd
        '
        Me.ImponibileInd.BackColor = System.Drawing.Color.Transparent
        Me.ImponibileInd.Location = New System.Drawing.Point(109, 45)
        Me.ImponibileInd.Name = "ImponibileInd"
        Me.ImponibileInd.Size = New System.Drawing.Size(66, 20)
        Me.ImponibileInd.TabIndex = 223
        Me.ImponibileInd.Value = ""
        Me.ImponibileInd.zAllineaDx = False
        Me.ImponibileInd.zCaption = "Imponibile Ind."
        Me.ImponibileInd.zColoreBlu = False
        Me.ImponibileInd.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.ImponibileInd.zLunLabel = 0
        Me.ImponibileInd.zMaiuscolo = False
        Me.ImponibileInd.zMaxDecimali = -1
        Me.ImponibileInd.zMaxLength = 32767
        Me.ImponibileInd.zMultiLine = False
        Me.ImponibileInd.zNomeCampoField = Nothing
        Me.ImponibileInd.zNumDecimali = 2
        Me.ImponibileInd.zPriorita = 0
        Me.ImponibileInd.zRsData = "TaInte"
        Me.ImponibileInd.zTipo = GetType(Decimal)
        '
        'Iva
        '
        Me.Iva.BackColor = System.Drawing.Color.Transparent
        Me.Iva.Location = New System.Drawing.Point(109, 24)
        Me.Iva.Name = "Iva"
        Me.Iva.Size = New System.Drawing.Size(66, 20)
        Me.Iva.TabIndex = 222
        Me.Iva.Value = ""
        Me.Iva.zAllineaDx = False
        Me.Iva.zCaption = "Iva"
        Me.Iva.zColoreBlu = False
        Me.Iva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Iva.zLunLabel = 0
        Me.Iva.zMaiuscolo = False
        Me.Iva.zMaxDecimali = -1
        Me.Iva.zMaxLength = 32767
        Me.Iva.zMultiLine = False
        Me.Iva.zNomeCampoField = Nothing
        Me.Iva.zNumDecimali = 2
        Me.Iva.zPriorita = 0
        Me.Iva.zRsData = "TaInte"
        Me.Iva.zTipo = GetType(Decimal)
        '
        'Imponibile
        '
        Me.Imponibile.BackColor = System.Drawing.Color.Transparent
        Me.Imponibile.Location = New System.Drawing.Point(109, 3)
        Me.Imponibile.Name = "Imponibile"
        Me.Imponibile.Size = New System.Drawing.Size(66, 20)
        Me.Imponibile.TabIndex = 221
        Me.Imponibile.Value = ""
        Me.Imponibile.zAllineaDx = False
        Me.Imponibile.zCaption = "Imponibile"
        Me.Imponibile.zColoreBlu = False
        Me.Imponibile.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Imponibile.zLunLabel = 0
        Me.Imponibile.zMaiuscolo = False
        Me.Imponibile.zMaxDecimali = -1
        Me.Imponibile.zMaxLength = 32767
        Me.Imponibile.zMultiLine = False
        Me.Imponibile.zNomeCampoField = Nothing
        Me.Imponibile.zNumDecimali = 2
        Me.Imponibile.zPriorita = 0
        Me.Imponibile.zRsData = "TaInte"
        Me.Imponibile.zTipo = GetType(Decimal)
        '
        'CkImponibile
        '
        Me.CkImponibile.BackColor = System.Drawing.Color.Transparent
        Me.CkImponibile.Location = New System.Drawing.Point(3, 3)
        Me.CkImponibile.Name = "CkImponibile"
        Me.CkImponibile.Size = New System.Drawing.Size(108, 20)
        Me.CkImponibile.TabIndex = 225
        Me.CkImponibile.Value = ""
        Me.CkImponibile.Visible = False
        Me.CkImponibile.zAllineaDx = False
        Me.CkImponibile.zCaption = "Imponibile"
        Me.CkImponibile.zColoreBlu = False
        Me.CkImponibile.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CkImponibile.zLunLabel = 0
        Me.CkImponibile.zMaiuscolo = False
        Me.CkImponibile.zMaxDecimali = -1
        Me.CkImponibile.zMaxLength = 32767
        Me.CkImponibile.zMultiLine = False
        Me.CkImponibile.zNomeCampoField = Nothing
        Me.CkImponibile.zNumDecimali = 2
        Me.CkImponibile.zPriorita = 0
        Me.CkImponibile.zRsData = "TaInte"
        Me.CkImponibile.zTipo = GetType(Boolean)
        '
        'CkIvaInd
        '
        Me.CkIvaInd.BackColor = System.Drawing.Color.Transparent
        Me.CkIvaInd.Location = New System.Drawing.Point(3, 66)
        Me.CkIvaInd.Name = "CkIvaInd"
        Me.CkIvaInd.Size = New System.Drawing.Size(108, 20)
        Me.CkIvaInd.TabIndex = 228
        Me.CkIvaInd.Value = ""
        Me.CkIvaInd.Visible = False
        Me.CkIvaInd.zAllineaDx = False
        Me.CkIvaInd.zCaption = "IvaInd"
        Me.CkIvaInd.zColoreBlu = False
        Me.CkIvaInd.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CkIvaInd.zLunLabel = 0
        Me.CkIvaInd.zMaiuscolo = False
        Me.CkIvaInd.zMaxDecimali = -1
        Me.CkIvaInd.zMaxLength = 32767
        Me.CkIvaInd.zMultiLine = False
        Me.CkIvaInd.zNomeCampoField = Nothing
        Me.CkIvaInd.zNumDecimali = 2
        Me.CkIvaInd.zPriorita = 0
        Me.CkIvaInd.zRsData = "TaInte"
        Me.CkIvaInd.zTipo = GetType(Boolean)
        '
        'CkImponibileInd
        '
        Me.CkImponibileInd.BackColor = System.Drawing.Color.Transparent
        Me.CkImponibileInd.Location = New System.Drawing.Point(3, 45)
        Me.CkImponibileInd.Name = "CkImponibileInd"
        Me.CkImponibileInd.Size = New System.Drawing.Size(108, 20)
        Me.CkImponibileInd.TabIndex = 227
        Me.CkImponibileInd.Value = ""
        Me.CkImponibileInd.Visible = False
        Me.CkImponibileInd.zAllineaDx = False
        Me.CkImponibileInd.zCaption = "ImponibileInd"
        Me.CkImponibileInd.zColoreBlu = False
        Me.CkImponibileInd.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CkImponibileInd.zLunLabel = 0
        Me.CkImponibileInd.zMaiuscolo = False
        Me.CkImponibileInd.zMaxDecimali = -1
        Me.CkImponibileInd.zMaxLength = 32767
        Me.CkImponibileInd.zMultiLine = False
        Me.CkImponibileInd.zNomeCampoField = Nothing
        Me.CkImponibileInd.zNumDecimali = 2
        Me.CkImponibileInd.zPriorita = 0
        Me.CkImponibileInd.zRsData = "TaInte"
        Me.CkImponibileInd.zTipo = GetType(Boolean)
        '
        'CkIva
        '
        Me.CkIva.BackColor = System.Drawing.Color.Transparent
        Me.CkIva.Location = New System.Drawing.Point(3, 24)
        Me.CkIva.Name = "CkIva"
        Me.CkIva.Size = New System.Drawing.Size(108, 20)
        Me.CkIva.TabIndex = 226
        Me.CkIva.Value = ""
        Me.CkIva.Visible = False
        Me.CkIva.zAllineaDx = False
        Me.CkIva.zCaption = "Iva"
        Me.CkIva.zColoreBlu = False
        Me.CkIva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CkIva.zLunLabel = 0
        Me.CkIva.zMaiuscolo = False
        Me.CkIva.zMaxDecimali = -1
        Me.CkIva.zMaxLength = 32767
        Me.CkIva.zMultiLine = False
        Me.CkIva.zNomeCampoField = Nothing
        Me.CkIva.zNumDecimali = 2
        Me.CkIva.zPriorita = 0
        Me.CkIva.zRsData = "TaInte"
        Me.CkIva.zTipo = GetType(Boolean)
        '
        'PanelFormula
        '
        Me.PanelFormula.BackColor = System.Drawing.SystemColors.Control
        Me.PanelFormula.Controls.Add(Me.Formula)
        Me.PanelFormula.Controls.Add(Me.Rigo)
        Me.PanelFormula.Location = New System.Drawing.Point(186, 16)
        Me.PanelFormula.Name = "PanelFormula"
        Me.PanelFormula.Size = New System.Drawing.Size(525, 41)
        Me.PanelFormula.TabIndex = 332
        '
        'Formula
        '
        Me.Formula.BackColor = System.Drawing.SystemColors.Control
        Me.Formula.Location = New System.Drawing.Point(3, 7)
        Me.Formula.Name = "Formula"
        Me.Formula.Size = New System.Drawing.Size(386, 29)
        Me.Formula.TabIndex = 225
        Me.Formula.Value = ""
        Me.Formula.zAllineaDx = False
        Me.Formula.zCaption = "Formula"
        Me.Formula.zColoreBlu = False
        Me.Formula.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Formula.zLunLabel = 45
        Me.Formula.zMaiuscolo = False
        Me.Formula.zMaxDecimali = -1
        Me.Formula.zMaxLength = 32767
        Me.Formula.zMultiLine = True
        Me.Formula.zNomeCampoField = Nothing
        Me.Formula.zNumDecimali = 2
        Me.Formula.zPriorita = 0
        Me.Formula.zRsData = "TaInte"
        Me.Formula.zTipo = GetType(String)
        '
        'Rigo
        '
        Me.Rigo.BackColor = System.Drawing.Color.Transparent
        Me.Rigo.Location = New System.Drawing.Point(389, 6)
        Me.Rigo.Name = "Rigo"
        Me.Rigo.Size = New System.Drawing.Size(132, 29)
        Me.Rigo.TabIndex = 330
        Me.Rigo.Value = ""
        Me.Rigo.zAllineaDx = False
        Me.Rigo.zCaption = "Selez. rigo per 'formula'"
        Me.Rigo.zColoreBlu = False
        Me.Rigo.zDimensione = BrariZa.Varie.Dimensioni.OreMinuti
        Me.Rigo.zEsceAncheSeNonEsiste = False
        Me.Rigo.zEventoBinocolo = False
        Me.Rigo.zINIfile = ""
        Me.Rigo.zLunCod = 45
        Me.Rigo.zLunLabel = 60
        Me.Rigo.zMaiuscolo = True
        Me.Rigo.zMaxLength = 32767
        Me.Rigo.zNomeCampoDescr = "descrizione"
        Me.Rigo.zNomeCampoDescr1 = ""
        Me.Rigo.zNomeCampoField = ""
        Me.Rigo.zNomeCampoIngresso = "cod"
        Me.Rigo.zObbligatorio = False
        Me.Rigo.zOrderBy = "cod"
        Me.Rigo.zOrdineDescrescente = False
        Me.Rigo.zPriorita = 0
        Me.Rigo.zRecordSource = "Select * from zRighi"
        Me.Rigo.zRsData = ""
        Me.Rigo.zSt = Nothing
        Me.Rigo.zTipo = GetType(String)
        Me.Rigo.zTitolo = "Ricerca RIGHI"
        Me.Rigo.zTrePt = False
        '
        'FrameRigaX
        '
        Me.FrameRigaX.Controls.Add(Me.SplitPay)
        Me.FrameRigaX.Controls.Add(Me.TipoRiva)
        Me.FrameRigaX.Controls.Add(Me.CodIva)
        Me.FrameRigaX.Controls.Add(Me.NoteR)
        Me.FrameRigaX.Controls.Add(Me.pEliminaRigaX)
        Me.FrameRigaX.Controls.Add(Me.PConfermaRigaX)
        Me.FrameRigaX.Controls.Add(Me.Posi)
        Me.FrameRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.Location = New System.Drawing.Point(9, 346)
        Me.FrameRigaX.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameRigaX.Name = "FrameRigaX"
        Me.FrameRigaX.Size = New System.Drawing.Size(693, 95)
        Me.FrameRigaX.TabIndex = 60
        Me.FrameRigaX.zCaption = "Inserimento/modifica collegamento con codice iva"
        Me.FrameRigaX.zColore = System.Drawing.Color.Transparent
        Me.FrameRigaX.zColoreLabel = System.Drawing.Color.Blue
        Me.FrameRigaX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRigaX.zSpessoreBordo = 1
        Me.FrameRigaX.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameRigaX.zTred = False
        '
        'SplitPay
        '
        Me.SplitPay.AllowDrop = True
        Me.SplitPay.BackColor = System.Drawing.Color.Transparent
        Me.SplitPay.Location = New System.Drawing.Point(225, 18)
        Me.SplitPay.Name = "SplitPay"
        Me.SplitPay.Size = New System.Drawing.Size(62, 20)
        Me.SplitPay.TabIndex = 331
        Me.SplitPay.Value = ""
        Me.SplitPay.zAllineaDx = False
        Me.SplitPay.zCaption = "SplitPay"
        Me.SplitPay.zColoreBlu = False
        Me.SplitPay.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.SplitPay.zLunLabel = 130
        Me.SplitPay.zMaiuscolo = False
        Me.SplitPay.zMaxDecimali = -1
        Me.SplitPay.zMaxLength = 32767
        Me.SplitPay.zMultiLine = False
        Me.SplitPay.zNomeCampoField = Nothing
        Me.SplitPay.zNumDecimali = 0
        Me.SplitPay.zPriorita = 0
        Me.SplitPay.zRsData = "TarigheX"
        Me.SplitPay.zTipo = GetType(Boolean)
        '
        'TipoRiva
        '
        Me.TipoRiva.BackColor = System.Drawing.Color.Transparent
        Me.TipoRiva.Location = New System.Drawing.Point(7, 15)
        Me.TipoRiva.Name = "TipoRiva"
        Me.TipoRiva.Size = New System.Drawing.Size(217, 23)
        Me.TipoRiva.TabIndex = 330
        Me.TipoRiva.Value = ""
        Me.TipoRiva.zAllineaDx = False
        Me.TipoRiva.zCaption = "TipoRiva"
        Me.TipoRiva.zColoreBlu = False
        Me.TipoRiva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.TipoRiva.zEsceAncheSeNonEsiste = False
        Me.TipoRiva.zEventoBinocolo = False
        Me.TipoRiva.zINIfile = ""
        Me.TipoRiva.zLunCod = 25
        Me.TipoRiva.zLunLabel = 50
        Me.TipoRiva.zMaiuscolo = True
        Me.TipoRiva.zMaxLength = 32767
        Me.TipoRiva.zNomeCampoDescr = "descrizione"
        Me.TipoRiva.zNomeCampoDescr1 = ""
        Me.TipoRiva.zNomeCampoField = ""
        Me.TipoRiva.zNomeCampoIngresso = "cod"
        Me.TipoRiva.zObbligatorio = False
        Me.TipoRiva.zOrderBy = "cod"
        Me.TipoRiva.zOrdineDescrescente = False
        Me.TipoRiva.zPriorita = 0
        Me.TipoRiva.zRecordSource = "Select Cod,Descrizione,ID from TipiRegistriIva"
        Me.TipoRiva.zRsData = "TaRighex"
        Me.TipoRiva.zSt = Nothing
        Me.TipoRiva.zTipo = GetType(String)
        Me.TipoRiva.zTitolo = "Tipi registri iva"
        Me.TipoRiva.zTrePt = False
        '
        'CodIva
        '
        Me.CodIva.BackColor = System.Drawing.Color.Transparent
        Me.CodIva.Location = New System.Drawing.Point(293, 18)
        Me.CodIva.Name = "CodIva"
        Me.CodIva.Size = New System.Drawing.Size(378, 23)
        Me.CodIva.TabIndex = 329
        Me.CodIva.Value = ""
        Me.CodIva.zAllineaDx = False
        Me.CodIva.zCaption = "Codice IVA"
        Me.CodIva.zColoreBlu = False
        Me.CodIva.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CodIva.zEsceAncheSeNonEsiste = False
        Me.CodIva.zEventoBinocolo = False
        Me.CodIva.zINIfile = ""
        Me.CodIva.zLunCod = 45
        Me.CodIva.zLunLabel = 60
        Me.CodIva.zMaiuscolo = True
        Me.CodIva.zMaxLength = 32767
        Me.CodIva.zNomeCampoDescr = "descrizione"
        Me.CodIva.zNomeCampoDescr1 = ""
        Me.CodIva.zNomeCampoField = ""
        Me.CodIva.zNomeCampoIngresso = "cod"
        Me.CodIva.zObbligatorio = False
        Me.CodIva.zOrderBy = "cod"
        Me.CodIva.zOrdineDescrescente = False
        Me.CodIva.zPriorita = 0
        Me.CodIva.zRecordSource = "Select * from zCodiciIva"
        Me.CodIva.zRsData = "TaRigheX"
        Me.CodIva.zSt = Nothing
        Me.CodIva.zTipo = GetType(String)
        Me.CodIva.zTitolo = "Ricerca codici iva"
        Me.CodIva.zTrePt = True
        '
        'NoteR
        '
        Me.NoteR.BackColor = System.Drawing.Color.Transparent
        Me.NoteR.Location = New System.Drawing.Point(12, 47)
        Me.NoteR.Name = "NoteR"
        Me.NoteR.Size = New System.Drawing.Size(361, 38)
        Me.NoteR.TabIndex = 322
        Me.NoteR.Value = ""
        Me.NoteR.zAllineaDx = False
        Me.NoteR.zCaption = "Note"
        Me.NoteR.zColoreBlu = False
        Me.NoteR.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.NoteR.zLunLabel = 30
        Me.NoteR.zMaiuscolo = False
        Me.NoteR.zMaxDecimali = -1
        Me.NoteR.zMaxLength = 32767
        Me.NoteR.zMultiLine = True
        Me.NoteR.zNomeCampoField = "Note"
        Me.NoteR.zNumDecimali = 2
        Me.NoteR.zPriorita = 0
        Me.NoteR.zRsData = "TaRigheX"
        Me.NoteR.zTipo = GetType(String)
        '
        'pEliminaRigaX
        '
        Me.pEliminaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.pEliminaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pEliminaRigaX.Location = New System.Drawing.Point(561, 59)
        Me.pEliminaRigaX.Name = "pEliminaRigaX"
        Me.pEliminaRigaX.Size = New System.Drawing.Size(91, 27)
        Me.pEliminaRigaX.TabIndex = 41
        Me.pEliminaRigaX.Text = "Elimina indirizzo"
        Me.pEliminaRigaX.UseVisualStyleBackColor = True
        Me.pEliminaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Cancella
        Me.pEliminaRigaX.zTred = False
        '
        'PConfermaRigaX
        '
        Me.PConfermaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PConfermaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PConfermaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaRigaX.Location = New System.Drawing.Point(431, 60)
        Me.PConfermaRigaX.Name = "PConfermaRigaX"
        Me.PConfermaRigaX.Size = New System.Drawing.Size(111, 25)
        Me.PConfermaRigaX.TabIndex = 40
        Me.PConfermaRigaX.Text = "Conferma indirizzo"
        Me.PConfermaRigaX.UseVisualStyleBackColor = True
        Me.PConfermaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Conferma
        Me.PConfermaRigaX.zTred = False
        '
        'Posi
        '
        Me.Posi.BackColor = System.Drawing.Color.Transparent
        Me.Posi.Enabled = False
        Me.Posi.Location = New System.Drawing.Point(658, 65)
        Me.Posi.Name = "Posi"
        Me.Posi.Size = New System.Drawing.Size(32, 20)
        Me.Posi.TabIndex = 11
        Me.Posi.Value = ""
        Me.Posi.zAllineaDx = False
        Me.Posi.zCaption = "Posi"
        Me.Posi.zColoreBlu = False
        Me.Posi.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Posi.zLunLabel = 0
        Me.Posi.zMaiuscolo = False
        Me.Posi.zMaxDecimali = -1
        Me.Posi.zMaxLength = 32767
        Me.Posi.zMultiLine = False
        Me.Posi.zNomeCampoField = Nothing
        Me.Posi.zNumDecimali = 2
        Me.Posi.zPriorita = 0
        Me.Posi.zRsData = "TaRigheX"
        Me.Posi.zTipo = GetType(String)
        '
        'PNuovaRigaX
        '
        Me.PNuovaRigaX.AutoSize = True
        Me.PNuovaRigaX.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovaRigaX.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovaRigaX.ForeColor = System.Drawing.Color.Blue
        Me.PNuovaRigaX.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovaRigaX.Location = New System.Drawing.Point(21, 357)
        Me.PNuovaRigaX.Name = "PNuovaRigaX"
        Me.PNuovaRigaX.Size = New System.Drawing.Size(165, 27)
        Me.PNuovaRigaX.TabIndex = 39
        Me.PNuovaRigaX.Text = "Nuovo collegamento"
        Me.PNuovaRigaX.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovaRigaX.UseVisualStyleBackColor = True
        Me.PNuovaRigaX.zTipo = BrariZa.Bottone.TipiBottone.Inserisci
        Me.PNuovaRigaX.zTred = False
        '
        'GrigliaRigheX
        '
        Me.GrigliaRigheX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.Location = New System.Drawing.Point(9, 205)
        Me.GrigliaRigheX.Name = "GrigliaRigheX"
        Me.GrigliaRigheX.Size = New System.Drawing.Size(693, 134)
        Me.GrigliaRigheX.TabIndex = 41
        Me.GrigliaRigheX.zAbilitaFiltra = False
        Me.GrigliaRigheX.zAdattaColonneAlTitolo = False
        Me.GrigliaRigheX.zAlternateColor = False
        Me.GrigliaRigheX.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRigheX.zCaption = ""
        Me.GrigliaRigheX.zColoreLabel = System.Drawing.Color.Black
        Me.GrigliaRigheX.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRigheX.zNomeCampoIngresso = Nothing
        Me.GrigliaRigheX.ZOrderBy = Nothing
        Me.GrigliaRigheX.zOrdineDescrescente = False
        Me.GrigliaRigheX.ZRecordSource = Nothing
        Me.GrigliaRigheX.zSpessoreBordo = 0
        Me.GrigliaRigheX.ZTabTemp = ""
        Me.GrigliaRigheX.zTred = False
        Me.GrigliaRigheX.zValoreIniziale = Nothing
        '
        'McHelp2
        '
        Me.McHelp2.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp2.Location = New System.Drawing.Point(16, 16)
        Me.McHelp2.Name = "McHelp2"
        Me.McHelp2.Size = New System.Drawing.Size(245, 30)
        Me.McHelp2.TabIndex = 120
        Me.McHelp2.TabStop = False
        Me.McHelp2.zCaption = "Clicca quì per istruzioni"
        Me.McHelp2.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp2.zFileDaAprire = "zRighi-McHelp.html#Dati"
        '
        'Fisso
        '
        Me.Fisso.BackColor = System.Drawing.Color.Transparent
        Me.Fisso.Location = New System.Drawing.Point(648, -1)
        Me.Fisso.Name = "Fisso"
        Me.Fisso.Size = New System.Drawing.Size(54, 20)
        Me.Fisso.TabIndex = 70
        Me.Fisso.Value = ""
        Me.Fisso.zAllineaDx = False
        Me.Fisso.zCaption = "Fisso"
        Me.Fisso.zColoreBlu = False
        Me.Fisso.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Fisso.zLunLabel = 130
        Me.Fisso.zMaiuscolo = False
        Me.Fisso.zMaxDecimali = -1
        Me.Fisso.zMaxLength = 32767
        Me.Fisso.zMultiLine = False
        Me.Fisso.zNomeCampoField = ""
        Me.Fisso.zNumDecimali = 0
        Me.Fisso.zPriorita = 0
        Me.Fisso.zRsData = "TaInte"
        Me.Fisso.zTipo = GetType(Boolean)
        '
        'McTabPage1
        '
        Me.McTabPage1.Location = New System.Drawing.Point(2, 2)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(724, 468)
        Me.McTabPage1.TabIndex = 2
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "xxx"
        Me.McTabPage1.zVisible = True
        '
        'TabDati2
        '
        Me.TabDati2.Location = New System.Drawing.Point(2, 2)
        Me.TabDati2.Name = "TabDati2"
        Me.TabDati2.Size = New System.Drawing.Size(724, 468)
        Me.TabDati2.TabIndex = 1
        Me.TabDati2.zEnabled = True
        Me.TabDati2.zText = "xxx"
        Me.TabDati2.zVisible = True
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Controls.Add(Me.LabelMultiLine1)
        Me.TabNuovoApri.Controls.Add(Me.Frame2)
        Me.TabNuovoApri.Controls.Add(Me.Frame1)
        Me.TabNuovoApri.Controls.Add(Me.pAbilita)
        Me.TabNuovoApri.Controls.Add(Me.AnnoX)
        Me.TabNuovoApri.Controls.Add(Me.McHelp1)
        Me.TabNuovoApri.Controls.Add(Me.Frame3)
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(737, 549)
        Me.TabNuovoApri.TabIndex = 1
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/Apri"
        Me.TabNuovoApri.zVisible = True
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(19, 55)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(701, 90)
        Me.LabelMultiLine1.TabIndex = 631
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.EccezioneDiSacco
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.Frame6)
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.Location = New System.Drawing.Point(19, 390)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(703, 102)
        Me.Frame2.TabIndex = 533
        Me.Frame2.zCaption = "Utilità"
        Me.Frame2.zColore = System.Drawing.Color.Transparent
        Me.Frame2.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame2.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.zSpessoreBordo = 1
        Me.Frame2.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame2.zTred = False
        '
        'Frame6
        '
        Me.Frame6.Controls.Add(Me.pDuplica)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.Location = New System.Drawing.Point(320, 34)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(314, 50)
        Me.Frame6.TabIndex = 635
        Me.Frame6.zCaption = "Duplica righi e collegamenti da anno precedente"
        Me.Frame6.zColore = System.Drawing.Color.Transparent
        Me.Frame6.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame6.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.zSpessoreBordo = 1
        Me.Frame6.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame6.zTred = False
        '
        'pDuplica
        '
        Me.pDuplica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pDuplica.ForeColor = System.Drawing.Color.Blue
        Me.pDuplica.Location = New System.Drawing.Point(63, 16)
        Me.pDuplica.Name = "pDuplica"
        Me.pDuplica.Size = New System.Drawing.Size(163, 24)
        Me.pDuplica.TabIndex = 633
        Me.pDuplica.Text = "Conferma"
        Me.pDuplica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pDuplica.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.pEliminaRighiEcollegamenti)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(15, 34)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(248, 50)
        Me.Frame5.TabIndex = 634
        Me.Frame5.zCaption = "Ripulisci (elimina) righi e collegamenti"
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'pEliminaRighiEcollegamenti
        '
        Me.pEliminaRighiEcollegamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pEliminaRighiEcollegamenti.ForeColor = System.Drawing.Color.Blue
        Me.pEliminaRighiEcollegamenti.Location = New System.Drawing.Point(51, 16)
        Me.pEliminaRighiEcollegamenti.Name = "pEliminaRighiEcollegamenti"
        Me.pEliminaRighiEcollegamenti.Size = New System.Drawing.Size(152, 24)
        Me.pEliminaRighiEcollegamenti.TabIndex = 632
        Me.pEliminaRighiEcollegamenti.Text = "Conferma"
        Me.pEliminaRighiEcollegamenti.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.pEliminaRighiEcollegamenti.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.pNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(19, 202)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(701, 58)
        Me.Frame1.TabIndex = 3
        Me.Frame1.zCaption = "Inserisci nuovo rigo"
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'pNuovo
        '
        Me.pNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pNuovo.ForeColor = System.Drawing.Color.Blue
        Me.pNuovo.Location = New System.Drawing.Point(9, 20)
        Me.pNuovo.Name = "pNuovo"
        Me.pNuovo.Size = New System.Drawing.Size(227, 27)
        Me.pNuovo.TabIndex = 535
        Me.pNuovo.Text = "Inserisci nuovo rigo"
        Me.pNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pNuovo.UseVisualStyleBackColor = True
        '
        'pAbilita
        '
        Me.pAbilita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pAbilita.Location = New System.Drawing.Point(525, 159)
        Me.pAbilita.Name = "pAbilita"
        Me.pAbilita.Size = New System.Drawing.Size(180, 23)
        Me.pAbilita.TabIndex = 531
        Me.pAbilita.Text = "Abilita inserimento/modifica"
        Me.pAbilita.UseVisualStyleBackColor = True
        Me.pAbilita.Visible = False
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.Location = New System.Drawing.Point(19, 171)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(346, 24)
        Me.AnnoX.TabIndex = 99
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Dichiarazione IVA relativa all'anno"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.PiccolaMedia
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 270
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
        Me.AnnoX.zRecordSource = "select * from zanni"
        Me.AnnoX.zRsData = ""
        Me.AnnoX.zSt = Nothing
        Me.AnnoX.zTipo = GetType(Short)
        Me.AnnoX.zTitolo = "Inrerrogazione anni"
        Me.AnnoX.zTrePt = False
        '
        'McHelp1
        '
        Me.McHelp1.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp1.Location = New System.Drawing.Point(10, 3)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(290, 30)
        Me.McHelp1.TabIndex = 59
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.McHelp1.zFileDaAprire = "zRighi-McHelp.html"
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.btnVisualizza)
        Me.Frame3.Controls.Add(Me.pApri)
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(19, 268)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(701, 101)
        Me.Frame3.TabIndex = 5
        Me.Frame3.zCaption = "Modifica e visualizzazione collegamenti"
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizza.ForeColor = System.Drawing.Color.Blue
        Me.btnVisualizza.Location = New System.Drawing.Point(341, 63)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(344, 25)
        Me.btnVisualizza.TabIndex = 530
        Me.btnVisualizza.Text = "Visualizza elenco righi e collegamenti con i codici iva"
        Me.btnVisualizza.UseVisualStyleBackColor = True
        '
        'pApri
        '
        Me.pApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pApri.ForeColor = System.Drawing.Color.Blue
        Me.pApri.Location = New System.Drawing.Point(15, 47)
        Me.pApri.Name = "pApri"
        Me.pApri.Size = New System.Drawing.Size(204, 41)
        Me.pApri.TabIndex = 534
        Me.pApri.Text = "Apri per visualizzare o modificare collegamenti"
        Me.pApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pApri.UseVisualStyleBackColor = True
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 16)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(595, 24)
        Me.Rt1.TabIndex = 6
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice rigo"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.GrandeMedia
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 90
        Me.Rt1.zLunLabel = 100
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "Descrizione"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zTrePt = False
        '
        'zRighi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 579)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.MaximizeBox = False
        Me.Name = "zRighi"
        Me.Tag = "NOTAB"
        Me.Text = "Collegamenti per dichiarazione IVA annuale"
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame99.ResumeLayout(False)
        Me.Frame99.PerformLayout()
        Me.PanelRigoAnnoTipo.ResumeLayout(False)
        Me.PanelImpIva.ResumeLayout(False)
        Me.PanelFormula.ResumeLayout(False)
        Me.FrameRigaX.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents Frame99 As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents FrameRigaX As BrariZa.Frame
    Friend WithEvents pEliminaRigaX As BrariZa.Bottone
    Friend WithEvents PConfermaRigaX As BrariZa.Bottone
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheX As BrariZa.GrigliaX
    Friend WithEvents PNuovaRigaX As BrariZa.Bottone
    Friend WithEvents NoteR As BrariZa.iDatiText
    Friend WithEvents btnVisualizza As System.Windows.Forms.Button
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents IvaInd As BrariZa.iDatiText
    Friend WithEvents ImponibileInd As BrariZa.iDatiText
    Friend WithEvents Iva As BrariZa.iDatiText
    Friend WithEvents Imponibile As BrariZa.iDatiText
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents Note As BrariZa.iDatiText
    Friend WithEvents CodIva As BrariZa.Rt
    Friend WithEvents Tipo As BrariZa.iDatiText
    Friend WithEvents Formula As BrariZa.iDatiText
    Friend WithEvents Rigo As BrariZa.Rt
    Friend WithEvents PanelImpIva As System.Windows.Forms.Panel
    Friend WithEvents PanelFormula As System.Windows.Forms.Panel
    Friend WithEvents PanelRigoAnnoTipo As System.Windows.Forms.Panel
    Friend WithEvents pAbilita As System.Windows.Forms.Button
    Friend WithEvents TipoRiva As BrariZa.Rt
    Friend WithEvents SplitPay As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents pApri As System.Windows.Forms.Button
    Friend WithEvents pNuovo As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents pEliminaRighiEcollegamenti As System.Windows.Forms.Button
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents pDuplica As System.Windows.Forms.Button
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents CkImponibile As BrariZa.iDatiText
    Friend WithEvents CkIvaInd As BrariZa.iDatiText
    Friend WithEvents CkImponibileInd As BrariZa.iDatiText
    Friend WithEvents CkIva As BrariZa.iDatiText
End Class
