Imports BrariZa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VersamIva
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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VersamIva))
Me.AnnoX = New BrariZa.Rt()
Me.FrameVersamIVA = New BrariZa.Frame()
Me.Acconto = New BrariZa.iDatiText()
Me.Descrizione = New BrariZa.iDatiText()
Me.Anno = New BrariZa.iDatiText()
Me.pChiudi = New System.Windows.Forms.Button()
Me.Elimina = New BrariZa.Bottone(Me.components)
Me.Data = New BrariZa.iDatiText()
Me.Idx = New BrariZa.iDatiText()
Me.Importo = New BrariZa.iDatiText()
Me.Conferma = New BrariZa.Bottone(Me.components)
Me.GrigliaVersamIVA = New BrariZa.GrigliaX()
Me.Nuovo = New BrariZa.Bottone(Me.components)
Me.FrameVersamIVA.SuspendLayout
Me.SuspendLayout
'
'AnnoX
'
Me.AnnoX.BackColor = System.Drawing.Color.Transparent
Me.AnnoX.Location = New System.Drawing.Point(12, 12)
Me.AnnoX.Name = "AnnoX"
Me.AnnoX.Size = New System.Drawing.Size(223, 23)
Me.AnnoX.TabIndex = 49
Me.AnnoX.Value = ""
Me.AnnoX.zAllineaDx = false
Me.AnnoX.zCaption = "Versamenti IVA anno"
Me.AnnoX.zColoreBlu = false
Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Normal
Me.AnnoX.zEventoBinocolo = false
Me.AnnoX.zINIfile = ""
Me.AnnoX.zLunCod = 50
Me.AnnoX.zLunLabel = 150
Me.AnnoX.zMaiuscolo = true
Me.AnnoX.zMaxLength = 32767
Me.AnnoX.zNomeCampoDescr = "anno"
Me.AnnoX.zNomeCampoDescr1 = ""
Me.AnnoX.zNomeCampoField = ""
Me.AnnoX.zNomeCampoIngresso = "anno"
Me.AnnoX.zObbligatorio = true
Me.AnnoX.zOrderBy = "anno"
Me.AnnoX.zOrdineDescrescente = false
Me.AnnoX.zPriorita = 0
Me.AnnoX.zRecordSource = "select * from zanni"
Me.AnnoX.zRsData = ""
Me.AnnoX.zTipo = GetType(Short)
Me.AnnoX.zTitolo = "Inrerrogazione anni"
Me.AnnoX.zTrePt = false
'
'FrameVersamIVA
'
Me.FrameVersamIVA.Controls.Add(Me.Acconto)
Me.FrameVersamIVA.Controls.Add(Me.Descrizione)
Me.FrameVersamIVA.Controls.Add(Me.Anno)
Me.FrameVersamIVA.Controls.Add(Me.pChiudi)
Me.FrameVersamIVA.Controls.Add(Me.Elimina)
Me.FrameVersamIVA.Controls.Add(Me.Data)
Me.FrameVersamIVA.Controls.Add(Me.Idx)
Me.FrameVersamIVA.Controls.Add(Me.Importo)
Me.FrameVersamIVA.Controls.Add(Me.Conferma)
Me.FrameVersamIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FrameVersamIVA.Location = New System.Drawing.Point(449, 109)
Me.FrameVersamIVA.Margin = New System.Windows.Forms.Padding(4)
Me.FrameVersamIVA.Name = "FrameVersamIVA"
Me.FrameVersamIVA.Size = New System.Drawing.Size(334, 183)
Me.FrameVersamIVA.TabIndex = 62
Me.FrameVersamIVA.zCaption = "Inserimento/Modifica"
Me.FrameVersamIVA.zColore = System.Drawing.Color.Transparent
Me.FrameVersamIVA.zColoreLabel = System.Drawing.Color.Black
Me.FrameVersamIVA.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
Me.FrameVersamIVA.zSpessoreBordo = 1
Me.FrameVersamIVA.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
Me.FrameVersamIVA.zTred = false
'
'Acconto
'
Me.Acconto.AutoScroll = true
Me.Acconto.BackColor = System.Drawing.Color.Transparent
Me.Acconto.Location = New System.Drawing.Point(254, 75)
Me.Acconto.Name = "Acconto"
Me.Acconto.Size = New System.Drawing.Size(71, 30)
Me.Acconto.TabIndex = 57
Me.Acconto.Value = ""
Me.Acconto.zAllineaDx = false
Me.Acconto.zCaption = "Acconto IVA"
Me.Acconto.zColoreBlu = false
Me.Acconto.zDimensione = BrariZa.Varie.Dimensioni.Normal
Me.Acconto.zLunLabel = 55
Me.Acconto.zMaiuscolo = false
Me.Acconto.zMaxDecimali = -1
Me.Acconto.zMaxLength = 0
Me.Acconto.zMultiLine = false
Me.Acconto.zNomeCampoField = Nothing
Me.Acconto.zNumDecimali = 2
Me.Acconto.zPriorita = 0
Me.Acconto.zRsData = ""
Me.Acconto.zTipo = GetType(Boolean)
'
'Descrizione
'
Me.Descrizione.BackColor = System.Drawing.Color.Transparent
Me.Descrizione.Location = New System.Drawing.Point(5, 48)
Me.Descrizione.Name = "Descrizione"
Me.Descrizione.Size = New System.Drawing.Size(326, 23)
Me.Descrizione.TabIndex = 56
Me.Descrizione.Value = ""
Me.Descrizione.zAllineaDx = false
Me.Descrizione.zCaption = "Descrizione"
Me.Descrizione.zColoreBlu = false
Me.Descrizione.zDimensione = BrariZa.Varie.Dimensioni.Normal
Me.Descrizione.zLunLabel = 80
Me.Descrizione.zMaiuscolo = false
Me.Descrizione.zMaxDecimali = -1
Me.Descrizione.zMaxLength = 40
Me.Descrizione.zMultiLine = false
Me.Descrizione.zNomeCampoField = Nothing
Me.Descrizione.zNumDecimali = 2
Me.Descrizione.zPriorita = 0
Me.Descrizione.zRsData = ""
Me.Descrizione.zTipo = GetType(String)
'
'Anno
'
Me.Anno.BackColor = System.Drawing.Color.Transparent
Me.Anno.Enabled = false
Me.Anno.Location = New System.Drawing.Point(7, 140)
Me.Anno.Name = "Anno"
Me.Anno.Size = New System.Drawing.Size(59, 18)
Me.Anno.TabIndex = 55
Me.Anno.Value = ""
Me.Anno.zAllineaDx = false
Me.Anno.zCaption = "anno"
Me.Anno.zColoreBlu = false
Me.Anno.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
Me.Anno.zLunLabel = 30
Me.Anno.zMaiuscolo = false
Me.Anno.zMaxDecimali = -1
Me.Anno.zMaxLength = 0
Me.Anno.zMultiLine = false
Me.Anno.zNomeCampoField = Nothing
Me.Anno.zNumDecimali = 2
Me.Anno.zPriorita = 0
Me.Anno.zRsData = ""
Me.Anno.zTipo = GetType(String)
'
'pChiudi
'
Me.pChiudi.Location = New System.Drawing.Point(307, 11)
Me.pChiudi.Name = "pChiudi"
Me.pChiudi.Size = New System.Drawing.Size(18, 22)
Me.pChiudi.TabIndex = 54
Me.pChiudi.Text = "X"
Me.pChiudi.UseVisualStyleBackColor = true
'
'Elimina
'
Me.Elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!)
Me.Elimina.ForeColor = System.Drawing.Color.Blue
Me.Elimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Elimina.Location = New System.Drawing.Point(239, 140)
Me.Elimina.Name = "Elimina"
Me.Elimina.Size = New System.Drawing.Size(86, 32)
Me.Elimina.TabIndex = 53
Me.Elimina.Text = "elimina"
Me.Elimina.UseVisualStyleBackColor = true
Me.Elimina.zTipo = BrariZa.Bottone.TipiBottone.RitornoSx
Me.Elimina.zTred = false
'
'Data
'
Me.Data.BackColor = System.Drawing.Color.Transparent
Me.Data.Location = New System.Drawing.Point(7, 77)
Me.Data.Name = "Data"
Me.Data.Size = New System.Drawing.Size(103, 23)
Me.Data.TabIndex = 15
Me.Data.Value = ""
Me.Data.zAllineaDx = false
Me.Data.zCaption = "Data"
Me.Data.zColoreBlu = false
Me.Data.zDimensione = BrariZa.Varie.Dimensioni.Normal
Me.Data.zLunLabel = 40
Me.Data.zMaiuscolo = false
Me.Data.zMaxDecimali = -1
Me.Data.zMaxLength = 32767
Me.Data.zMultiLine = false
Me.Data.zNomeCampoField = "Dt"
Me.Data.zNumDecimali = 0
Me.Data.zPriorita = 0
Me.Data.zRsData = ""
Me.Data.zTipo = GetType(Date)
'
'Idx
'
Me.Idx.BackColor = System.Drawing.Color.Transparent
Me.Idx.Enabled = false
Me.Idx.Location = New System.Drawing.Point(7, 121)
Me.Idx.Name = "Idx"
Me.Idx.Size = New System.Drawing.Size(59, 18)
Me.Idx.TabIndex = 51
Me.Idx.Value = ""
Me.Idx.zAllineaDx = true
Me.Idx.zCaption = "id"
Me.Idx.zColoreBlu = false
Me.Idx.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
Me.Idx.zLunLabel = 30
Me.Idx.zMaiuscolo = false
Me.Idx.zMaxDecimali = -1
Me.Idx.zMaxLength = 32767
Me.Idx.zMultiLine = false
Me.Idx.zNomeCampoField = Nothing
Me.Idx.zNumDecimali = 2
Me.Idx.zPriorita = 0
Me.Idx.zRsData = ""
Me.Idx.zTipo = GetType(Short)
'
'Importo
'
Me.Importo.BackColor = System.Drawing.Color.Transparent
Me.Importo.Location = New System.Drawing.Point(116, 77)
Me.Importo.Name = "Importo"
Me.Importo.Size = New System.Drawing.Size(132, 23)
Me.Importo.TabIndex = 49
Me.Importo.Value = ""
Me.Importo.zAllineaDx = false
Me.Importo.zCaption = "Importo"
Me.Importo.zColoreBlu = false
Me.Importo.zDimensione = BrariZa.Varie.Dimensioni.Normal
Me.Importo.zLunLabel = 55
Me.Importo.zMaiuscolo = false
Me.Importo.zMaxDecimali = -1
Me.Importo.zMaxLength = 0
Me.Importo.zMultiLine = false
Me.Importo.zNomeCampoField = Nothing
Me.Importo.zNumDecimali = 2
Me.Importo.zPriorita = 0
Me.Importo.zRsData = ""
Me.Importo.zTipo = GetType(Decimal)
'
'Conferma
'
Me.Conferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
Me.Conferma.ForeColor = System.Drawing.Color.Blue
Me.Conferma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Conferma.Location = New System.Drawing.Point(116, 140)
Me.Conferma.Name = "Conferma"
Me.Conferma.Size = New System.Drawing.Size(105, 32)
Me.Conferma.TabIndex = 48
Me.Conferma.Text = "conferma"
Me.Conferma.UseVisualStyleBackColor = true
Me.Conferma.zTipo = BrariZa.Bottone.TipiBottone.Disco
Me.Conferma.zTred = false
'
'GrigliaVersamIVA
'
Me.GrigliaVersamIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.GrigliaVersamIVA.Location = New System.Drawing.Point(12, 41)
Me.GrigliaVersamIVA.Name = "GrigliaVersamIVA"
Me.GrigliaVersamIVA.Size = New System.Drawing.Size(430, 346)
Me.GrigliaVersamIVA.TabIndex = 0
Me.GrigliaVersamIVA.zAbilitaFiltra = false
Me.GrigliaVersamIVA.zAdattaColonneAlTitolo = false
Me.GrigliaVersamIVA.zAlternateColor = false
Me.GrigliaVersamIVA.zCaption = "elenco versamenti effettuati"
Me.GrigliaVersamIVA.zColoreLabel = System.Drawing.Color.Black
Me.GrigliaVersamIVA.zFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.GrigliaVersamIVA.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10!)
Me.GrigliaVersamIVA.zNomeCampoIngresso = Nothing
Me.GrigliaVersamIVA.ZOrderBy = Nothing
Me.GrigliaVersamIVA.zOrdineDescrescente = false
Me.GrigliaVersamIVA.ZRecordSource = ""
Me.GrigliaVersamIVA.zSpessoreBordo = 0
Me.GrigliaVersamIVA.ZTabTemp = ""
Me.GrigliaVersamIVA.zTred = false
Me.GrigliaVersamIVA.zValoreIniziale = Nothing
'
'Nuovo
'
Me.Nuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold)
Me.Nuovo.ForeColor = System.Drawing.Color.Blue
Me.Nuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.Nuovo.Location = New System.Drawing.Point(459, 175)
Me.Nuovo.Name = "Nuovo"
Me.Nuovo.Size = New System.Drawing.Size(255, 34)
Me.Nuovo.TabIndex = 63
Me.Nuovo.Text = "Inserimento nuovo versamento"
Me.Nuovo.UseVisualStyleBackColor = true
Me.Nuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
Me.Nuovo.zTred = false
'
'VersamIva
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(796, 398)
Me.Controls.Add(Me.AnnoX)
Me.Controls.Add(Me.FrameVersamIVA)
Me.Controls.Add(Me.GrigliaVersamIVA)
Me.Controls.Add(Me.Nuovo)
Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
Me.KeyPreview = true
Me.Name = "VersamIva"
Me.Text = "Inserimento versamenti IVA effettuati"
Me.FrameVersamIVA.ResumeLayout(false)
Me.ResumeLayout(false)

End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents FrameVersamIVA As BrariZa.Frame
    Friend WithEvents Elimina As BrariZa.Bottone
    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Idx As BrariZa.iDatiText
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents Conferma As BrariZa.Bottone
    Friend WithEvents GrigliaVersamIVA As BrariZa.GrigliaX
    Friend WithEvents Nuovo As BrariZa.Bottone
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents pChiudi As System.Windows.Forms.Button
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Acconto As BrariZa.iDatiText
End Class
