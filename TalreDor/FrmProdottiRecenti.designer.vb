<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmProdottiRecenti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.RefreshBtn = New System.Windows.Forms.Button()
        Me.CkRighe = New System.Windows.Forms.CheckBox()
        Me.CodiceRiga = New BrariZa.Rt()
        Me.TipoDoc = New BrariZa.Rt()
        Me.Cfp = New BrariZa.RtCombo()
        Me.Conto = New BrariZa.Rt()
        Me.GrigliaRighe = New BrariZa.GrigliaX()
        Me.LabelDaDoveVieneRichiamato = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'RefreshBtn
        '
        Me.RefreshBtn.Location = New System.Drawing.Point(647, 79)
        Me.RefreshBtn.Name = "RefreshBtn"
        Me.RefreshBtn.Size = New System.Drawing.Size(75, 23)
        Me.RefreshBtn.TabIndex = 335
        Me.RefreshBtn.Text = "Refresh"
        Me.RefreshBtn.UseVisualStyleBackColor = True
        '
        'CkRighe
        '
        Me.CkRighe.AutoSize = True
        Me.CkRighe.Location = New System.Drawing.Point(12, 75)
        Me.CkRighe.Name = "CkRighe"
        Me.CkRighe.Size = New System.Drawing.Size(181, 17)
        Me.CkRighe.TabIndex = 636
        Me.CkRighe.Text = "Solo righe senza codice prodotto"
        Me.CkRighe.UseVisualStyleBackColor = True
        '
        'CodiceRiga
        '
        Me.CodiceRiga.BackColor = System.Drawing.Color.Transparent
        Me.CodiceRiga.Location = New System.Drawing.Point(12, 45)
        Me.CodiceRiga.Name = "CodiceRiga"
        Me.CodiceRiga.Size = New System.Drawing.Size(560, 24)
        Me.CodiceRiga.TabIndex = 635
        Me.CodiceRiga.Value = ""
        Me.CodiceRiga.zAllineaDx = False
        Me.CodiceRiga.zCaption = "Solo codice"
        Me.CodiceRiga.zColoreBlu = False
        Me.CodiceRiga.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.CodiceRiga.zEsceAncheSeNonEsiste = False
        Me.CodiceRiga.zEventoBinocolo = False
        Me.CodiceRiga.zINIfile = ""
        Me.CodiceRiga.zLunCod = 100
        Me.CodiceRiga.zLunLabel = 115
        Me.CodiceRiga.zMaiuscolo = True
        Me.CodiceRiga.zMaxLength = 32767
        Me.CodiceRiga.zNomeCampoDescr = "descrizione"
        Me.CodiceRiga.zNomeCampoDescr1 = ""
        Me.CodiceRiga.zNomeCampoField = "CodiceRiga"
        Me.CodiceRiga.zNomeCampoIngresso = "Cod"
        Me.CodiceRiga.zObbligatorio = False
        Me.CodiceRiga.zOrderBy = "Cod"
        Me.CodiceRiga.zOrdineDescrescente = False
        Me.CodiceRiga.zPriorita = 0
        Me.CodiceRiga.zRecordSource = "Select * from zCodiciRiga"
        Me.CodiceRiga.zRsData = "TaRigheCorpo"
        Me.CodiceRiga.zSt = Nothing
        Me.CodiceRiga.zTipo = GetType(String)
        Me.CodiceRiga.zTitolo = "Ricerca prodotti e servizi per fatturazione"
        Me.CodiceRiga.zTrePt = False
        '
        'TipoDoc
        '
        Me.TipoDoc.BackColor = System.Drawing.Color.Transparent
        Me.TipoDoc.Location = New System.Drawing.Point(12, 0)
        Me.TipoDoc.Margin = New System.Windows.Forms.Padding(4)
        Me.TipoDoc.Name = "TipoDoc"
        Me.TipoDoc.Size = New System.Drawing.Size(497, 24)
        Me.TipoDoc.TabIndex = 633
        Me.TipoDoc.Value = ""
        Me.TipoDoc.zAllineaDx = False
        Me.TipoDoc.zCaption = "Solo tipo documento"
        Me.TipoDoc.zColoreBlu = False
        Me.TipoDoc.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.TipoDoc.zEsceAncheSeNonEsiste = False
        Me.TipoDoc.zEventoBinocolo = False
        Me.TipoDoc.zINIfile = ""
        Me.TipoDoc.zLunCod = 40
        Me.TipoDoc.zLunLabel = 115
        Me.TipoDoc.zMaiuscolo = True
        Me.TipoDoc.zMaxLength = 32767
        Me.TipoDoc.zNomeCampoDescr = "Descrizione"
        Me.TipoDoc.zNomeCampoDescr1 = ""
        Me.TipoDoc.zNomeCampoField = ""
        Me.TipoDoc.zNomeCampoIngresso = "Cod"
        Me.TipoDoc.zObbligatorio = False
        Me.TipoDoc.zOrderBy = "cod"
        Me.TipoDoc.zOrdineDescrescente = False
        Me.TipoDoc.zPriorita = 0
        Me.TipoDoc.zRecordSource = "Select * from zTipiFatture"
        Me.TipoDoc.zRsData = ""
        Me.TipoDoc.zSt = Nothing
        Me.TipoDoc.zTipo = GetType(String)
        Me.TipoDoc.zTitolo = "Ricerca Tipi documento per Fatture, ddt, ordini e movimentazione magazzino"
        Me.TipoDoc.zTrePt = False
        '
        'Cfp
        '
        Me.Cfp.BackColor = System.Drawing.Color.Transparent
        Me.Cfp.Location = New System.Drawing.Point(12, 23)
        Me.Cfp.Name = "Cfp"
        Me.Cfp.Size = New System.Drawing.Size(113, 21)
        Me.Cfp.TabIndex = 632
        Me.Cfp.Value = ""
        Me.Cfp.zAllineaDx = False
        Me.Cfp.zCaption = "Cliente"
        Me.Cfp.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Cfp.zLunLabel = 89
        Me.Cfp.zNomeCampoField = ""
        Me.Cfp.zPriorita = 1
        Me.Cfp.zRecordSource = "select * from CFP Where Tutti=0"
        Me.Cfp.zRsData = ""
        Me.Cfp.zT1Invisible = True
        '
        'Conto
        '
        Me.Conto.BackColor = System.Drawing.Color.Transparent
        Me.Conto.Location = New System.Drawing.Point(127, 22)
        Me.Conto.Name = "Conto"
        Me.Conto.Size = New System.Drawing.Size(378, 24)
        Me.Conto.TabIndex = 631
        Me.Conto.Value = ""
        Me.Conto.zAllineaDx = False
        Me.Conto.zCaption = "Conto"
        Me.Conto.zColoreBlu = False
        Me.Conto.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.Conto.zEsceAncheSeNonEsiste = False
        Me.Conto.zEventoBinocolo = False
        Me.Conto.zINIfile = ""
        Me.Conto.zLunCod = 80
        Me.Conto.zLunLabel = 0
        Me.Conto.zMaiuscolo = True
        Me.Conto.zMaxLength = 32767
        Me.Conto.zNomeCampoDescr = "Descrizione1"
        Me.Conto.zNomeCampoDescr1 = ""
        Me.Conto.zNomeCampoField = ""
        Me.Conto.zNomeCampoIngresso = "cod"
        Me.Conto.zObbligatorio = False
        Me.Conto.zOrderBy = "cod"
        Me.Conto.zOrdineDescrescente = False
        Me.Conto.zPriorita = 0
        Me.Conto.zRecordSource = "Select * from "
        Me.Conto.zRsData = ""
        Me.Conto.zSt = Nothing
        Me.Conto.zTipo = GetType(String)
        Me.Conto.zTitolo = ""
        Me.Conto.zTrePt = False
        '
        'GrigliaRighe
        '
        Me.GrigliaRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.Location = New System.Drawing.Point(3, 98)
        Me.GrigliaRighe.Name = "GrigliaRighe"
        Me.GrigliaRighe.Size = New System.Drawing.Size(721, 310)
        Me.GrigliaRighe.TabIndex = 334
        Me.GrigliaRighe.zAbilitaFiltra = True
        Me.GrigliaRighe.zAdattaColonneAlTitolo = False
        Me.GrigliaRighe.zAlternateColor = False
        Me.GrigliaRighe.zBackColorCells = System.Drawing.Color.White
        Me.GrigliaRighe.zCaption = "doppio click per selezionare"
        Me.GrigliaRighe.zColoreLabel = System.Drawing.Color.Blue
        Me.GrigliaRighe.zFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrigliaRighe.zNomeCampoIngresso = Nothing
        Me.GrigliaRighe.ZOrderBy = Nothing
        Me.GrigliaRighe.zOrdineDescrescente = False
        Me.GrigliaRighe.ZRecordSource = Nothing
        Me.GrigliaRighe.zSpessoreBordo = 0
        Me.GrigliaRighe.ZTabTemp = ""
        Me.GrigliaRighe.zTred = False
        Me.GrigliaRighe.zValoreIniziale = Nothing
        '
        'LabelDaDoveVieneRichiamato
        '
        Me.LabelDaDoveVieneRichiamato.AutoSize = True
        Me.LabelDaDoveVieneRichiamato.Location = New System.Drawing.Point(556, 13)
        Me.LabelDaDoveVieneRichiamato.Name = "LabelDaDoveVieneRichiamato"
        Me.LabelDaDoveVieneRichiamato.Size = New System.Drawing.Size(153, 13)
        Me.LabelDaDoveVieneRichiamato.TabIndex = 637
        Me.LabelDaDoveVieneRichiamato.Text = "LabelDaDoveVieneRichiamato"
        '
        'FrmProdottiRecenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(726, 413)
        Me.Controls.Add(Me.LabelDaDoveVieneRichiamato)
        Me.Controls.Add(Me.CkRighe)
        Me.Controls.Add(Me.CodiceRiga)
        Me.Controls.Add(Me.TipoDoc)
        Me.Controls.Add(Me.Cfp)
        Me.Controls.Add(Me.Conto)
        Me.Controls.Add(Me.RefreshBtn)
        Me.Controls.Add(Me.GrigliaRighe)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProdottiRecenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prodotti Recenti "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrigliaRighe As BrariZa.GrigliaX
    Friend WithEvents RefreshBtn As System.Windows.Forms.Button
    Friend WithEvents Cfp As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents TipoDoc As BrariZa.Rt
    Friend WithEvents CodiceRiga As BrariZa.Rt
    Friend WithEvents CkRighe As System.Windows.Forms.CheckBox
    Friend WithEvents LabelDaDoveVieneRichiamato As System.Windows.Forms.Label
End Class
