<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelezQuantitaBolle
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pconferma = New System.Windows.Forms.Button()
        Me.pGeneraNLotto = New System.Windows.Forms.Button()
        Me.Lotto = New BrariZa.iDatiText()
        Me.NlLottoScar = New BrariZa.iDatiText()
        Me.ArtLottoScar = New BrariZa.iDatiText()
        Me.SelezLotto = New BrariZa.Rt()
        Me.QuantitaDaScaricare = New BrariZa.iDatiText()
        Me.QuantitaDaScaricareMassima = New BrariZa.McTotali()
        Me.DtScad = New BrariZa.iDatiText()
        Me.SuspendLayout()
        '
        'Pconferma
        '
        Me.Pconferma.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Pconferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pconferma.Location = New System.Drawing.Point(53, 108)
        Me.Pconferma.Name = "Pconferma"
        Me.Pconferma.Size = New System.Drawing.Size(221, 23)
        Me.Pconferma.TabIndex = 0
        Me.Pconferma.Text = "Conferma"
        Me.Pconferma.UseVisualStyleBackColor = True
        '
        'pGeneraNLotto
        '
        Me.pGeneraNLotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pGeneraNLotto.ForeColor = System.Drawing.Color.Blue
        Me.pGeneraNLotto.Location = New System.Drawing.Point(116, 58)
        Me.pGeneraNLotto.Name = "pGeneraNLotto"
        Me.pGeneraNLotto.Size = New System.Drawing.Size(76, 20)
        Me.pGeneraNLotto.TabIndex = 737
        Me.pGeneraNLotto.Text = "genera n. lotto"
        Me.pGeneraNLotto.UseVisualStyleBackColor = True
        '
        'Lotto
        '
        Me.Lotto.BackColor = System.Drawing.Color.Transparent
        Me.Lotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.Lotto.Location = New System.Drawing.Point(53, 58)
        Me.Lotto.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Lotto.Name = "Lotto"
        Me.Lotto.Size = New System.Drawing.Size(220, 23)
        Me.Lotto.TabIndex = 334
        Me.Lotto.Value = ""
        Me.Lotto.zAllineaDx = False
        Me.Lotto.zCaption = "Lotto"
        Me.Lotto.zColoreBlu = False
        Me.Lotto.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.Lotto.zLunLabel = 145
        Me.Lotto.zMaiuscolo = False
        Me.Lotto.zMaxDecimali = -1
        Me.Lotto.zMaxLength = 12
        Me.Lotto.zMultiLine = False
        Me.Lotto.zNomeCampoField = Nothing
        Me.Lotto.zNumDecimali = 2
        Me.Lotto.zPriorita = 0
        Me.Lotto.zRsData = ""
        Me.Lotto.zTipo = GetType(String)
        Me.Lotto.zToolTipDescrizione = Nothing
        '
        'NlLottoScar
        '
        Me.NlLottoScar.BackColor = System.Drawing.Color.Transparent
        Me.NlLottoScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.NlLottoScar.Location = New System.Drawing.Point(296, 0)
        Me.NlLottoScar.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.NlLottoScar.Name = "NlLottoScar"
        Me.NlLottoScar.Size = New System.Drawing.Size(90, 18)
        Me.NlLottoScar.TabIndex = 718
        Me.NlLottoScar.Value = ""
        Me.NlLottoScar.Visible = False
        Me.NlLottoScar.zAllineaDx = False
        Me.NlLottoScar.zCaption = "NlLottoScar"
        Me.NlLottoScar.zColoreBlu = False
        Me.NlLottoScar.zDimensione = BrariZa.Varie.Dimensioni.Massima
        Me.NlLottoScar.zLunLabel = 60
        Me.NlLottoScar.zMaiuscolo = False
        Me.NlLottoScar.zMaxDecimali = -1
        Me.NlLottoScar.zMaxLength = 32767
        Me.NlLottoScar.zMultiLine = False
        Me.NlLottoScar.zNomeCampoField = Nothing
        Me.NlLottoScar.zNumDecimali = 2
        Me.NlLottoScar.zPriorita = 0
        Me.NlLottoScar.zRsData = ""
        Me.NlLottoScar.zTipo = GetType(Decimal)
        Me.NlLottoScar.zToolTipDescrizione = Nothing
        '
        'ArtLottoScar
        '
        Me.ArtLottoScar.BackColor = System.Drawing.Color.Transparent
        Me.ArtLottoScar.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.ArtLottoScar.Location = New System.Drawing.Point(296, 12)
        Me.ArtLottoScar.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.ArtLottoScar.Name = "ArtLottoScar"
        Me.ArtLottoScar.Size = New System.Drawing.Size(90, 18)
        Me.ArtLottoScar.TabIndex = 719
        Me.ArtLottoScar.Value = ""
        Me.ArtLottoScar.Visible = False
        Me.ArtLottoScar.zAllineaDx = False
        Me.ArtLottoScar.zCaption = "ArtLottoScar"
        Me.ArtLottoScar.zColoreBlu = False
        Me.ArtLottoScar.zDimensione = BrariZa.Varie.Dimensioni.Massima
        Me.ArtLottoScar.zLunLabel = 60
        Me.ArtLottoScar.zMaiuscolo = False
        Me.ArtLottoScar.zMaxDecimali = -1
        Me.ArtLottoScar.zMaxLength = 32767
        Me.ArtLottoScar.zMultiLine = False
        Me.ArtLottoScar.zNomeCampoField = Nothing
        Me.ArtLottoScar.zNumDecimali = 2
        Me.ArtLottoScar.zPriorita = 0
        Me.ArtLottoScar.zRsData = ""
        Me.ArtLottoScar.zTipo = GetType(Decimal)
        Me.ArtLottoScar.zToolTipDescrizione = Nothing
        '
        'SelezLotto
        '
        Me.SelezLotto.BackColor = System.Drawing.Color.Transparent
        Me.SelezLotto.Location = New System.Drawing.Point(53, 79)
        Me.SelezLotto.Name = "SelezLotto"
        Me.SelezLotto.Size = New System.Drawing.Size(275, 23)
        Me.SelezLotto.TabIndex = 335
        Me.SelezLotto.Value = ""
        Me.SelezLotto.zAllineaDx = False
        Me.SelezLotto.zCaption = "Selezione Iotto"
        Me.SelezLotto.zColoreBlu = False
        Me.SelezLotto.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.SelezLotto.zEsceAncheSeNonEsiste = False
        Me.SelezLotto.zEventoBinocolo = False
        Me.SelezLotto.zINIfile = ""
        Me.SelezLotto.zLunCod = 0
        Me.SelezLotto.zLunLabel = 100
        Me.SelezLotto.zMaiuscolo = True
        Me.SelezLotto.zMaxLength = 32767
        Me.SelezLotto.zNomeCampoDescr = ""
        Me.SelezLotto.zNomeCampoDescr1 = ""
        Me.SelezLotto.zNomeCampoField = ""
        Me.SelezLotto.zNomeCampoIngresso = ""
        Me.SelezLotto.zObbligatorio = False
        Me.SelezLotto.zOrderBy = "DTDOC"
        Me.SelezLotto.zOrdineDescrescente = False
        Me.SelezLotto.zPriorita = 0
        Me.SelezLotto.zRecordSource = ""
        Me.SelezLotto.zRsData = ""
        Me.SelezLotto.zSt = Nothing
        Me.SelezLotto.zTipo = GetType(String)
        Me.SelezLotto.zTitolo = ""
        Me.SelezLotto.zToolTipDescrizione = Nothing
        Me.SelezLotto.zTrePt = False
        '
        'QuantitaDaScaricare
        '
        Me.QuantitaDaScaricare.BackColor = System.Drawing.Color.Transparent
        Me.QuantitaDaScaricare.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!)
        Me.QuantitaDaScaricare.Location = New System.Drawing.Point(53, 33)
        Me.QuantitaDaScaricare.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.QuantitaDaScaricare.Name = "QuantitaDaScaricare"
        Me.QuantitaDaScaricare.Size = New System.Drawing.Size(220, 23)
        Me.QuantitaDaScaricare.TabIndex = 1
        Me.QuantitaDaScaricare.Value = ""
        Me.QuantitaDaScaricare.zAllineaDx = False
        Me.QuantitaDaScaricare.zCaption = "Quantita da scaricare"
        Me.QuantitaDaScaricare.zColoreBlu = False
        Me.QuantitaDaScaricare.zDimensione = BrariZa.Varie.Dimensioni.Media
        Me.QuantitaDaScaricare.zLunLabel = 145
        Me.QuantitaDaScaricare.zMaiuscolo = False
        Me.QuantitaDaScaricare.zMaxDecimali = -1
        Me.QuantitaDaScaricare.zMaxLength = 32767
        Me.QuantitaDaScaricare.zMultiLine = False
        Me.QuantitaDaScaricare.zNomeCampoField = Nothing
        Me.QuantitaDaScaricare.zNumDecimali = 2
        Me.QuantitaDaScaricare.zPriorita = 0
        Me.QuantitaDaScaricare.zRsData = ""
        Me.QuantitaDaScaricare.zTipo = GetType(Decimal)
        Me.QuantitaDaScaricare.zToolTipDescrizione = Nothing
        '
        'QuantitaDaScaricareMassima
        '
        Me.QuantitaDaScaricareMassima.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QuantitaDaScaricareMassima.Location = New System.Drawing.Point(54, 14)
        Me.QuantitaDaScaricareMassima.Name = "QuantitaDaScaricareMassima"
        Me.QuantitaDaScaricareMassima.Size = New System.Drawing.Size(220, 16)
        Me.QuantitaDaScaricareMassima.TabIndex = 333
        Me.QuantitaDaScaricareMassima.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.QuantitaDaScaricareMassima.Visible = False
        Me.QuantitaDaScaricareMassima.zCaption = "QuantitaDaScaricareMassima"
        Me.QuantitaDaScaricareMassima.zDimensione = BrariZa.Varie.Dimensioni.Massima
        Me.QuantitaDaScaricareMassima.ZLarghezza = 220
        Me.QuantitaDaScaricareMassima.zMaschera = "#,###,##0.00"
        Me.QuantitaDaScaricareMassima.zNoBordo = False
        '
        'DtScad
        '
        Me.DtScad.BackColor = System.Drawing.Color.Transparent
        Me.DtScad.Location = New System.Drawing.Point(274, 60)
        Me.DtScad.Name = "DtScad"
        Me.DtScad.Size = New System.Drawing.Size(112, 20)
        Me.DtScad.TabIndex = 738
        Me.DtScad.Value = ""
        Me.DtScad.zAllineaDx = False
        Me.DtScad.zCaption = "data scad."
        Me.DtScad.zColoreBlu = False
        Me.DtScad.zDimensione = BrariZa.Varie.Dimensioni.Piccola
        Me.DtScad.zLunLabel = 55
        Me.DtScad.zMaiuscolo = True
        Me.DtScad.zMaxDecimali = -1
        Me.DtScad.zMaxLength = 32767
        Me.DtScad.zMultiLine = False
        Me.DtScad.zNomeCampoField = "DtScad"
        Me.DtScad.zNumDecimali = 0
        Me.DtScad.zPriorita = 0
        Me.DtScad.zRsData = "TaRigheCorpo"
        Me.DtScad.zTipo = GetType(Date)
        Me.DtScad.zToolTipDescrizione = Nothing
        '
        'SelezQuantitaBolle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(158, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(422, 170)
        Me.Controls.Add(Me.DtScad)
        Me.Controls.Add(Me.pGeneraNLotto)
        Me.Controls.Add(Me.Lotto)
        Me.Controls.Add(Me.NlLottoScar)
        Me.Controls.Add(Me.ArtLottoScar)
        Me.Controls.Add(Me.SelezLotto)
        Me.Controls.Add(Me.QuantitaDaScaricare)
        Me.Controls.Add(Me.Pconferma)
        Me.Controls.Add(Me.QuantitaDaScaricareMassima)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelezQuantitaBolle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selezione quantita bolle"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pconferma As System.Windows.Forms.Button
    Friend WithEvents QuantitaDaScaricareMassima As BrariZa.McTotali
    Friend WithEvents QuantitaDaScaricare As BrariZa.iDatiText
    Friend WithEvents Lotto As BrariZa.iDatiText
    Friend WithEvents SelezLotto As BrariZa.Rt
    Friend WithEvents ArtLottoScar As BrariZa.iDatiText
    Friend WithEvents NlLottoScar As BrariZa.iDatiText
    Friend WithEvents pGeneraNLotto As System.Windows.Forms.Button
    Friend WithEvents DtScad As BrariZa.iDatiText
End Class
