<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComunicazPeriodicaIva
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComunicazPeriodicaIva))
        Me.AnnoX = New BrariZa.Rt()
        Me.McHelp1 = New BrariZa.McHelp()
        Me.L1MeseTrim = New BrariZa.RtCombo()
        Me.L3MeseTrim = New BrariZa.RtCombo()
        Me.L2MeseTrim = New BrariZa.RtCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.InfoLicN1 = New BrariZa.InfoLicN()
        Me.Frame1 = New BrariZa.Frame()
        Me.CL = New ComunicazioniAEdll.ComunLiqIvaDLL()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnoX
        '
        Me.AnnoX.BackColor = System.Drawing.Color.Transparent
        Me.AnnoX.ForeColor = System.Drawing.Color.Black
        Me.AnnoX.Location = New System.Drawing.Point(66, 30)
        Me.AnnoX.Name = "AnnoX"
        Me.AnnoX.Size = New System.Drawing.Size(276, 24)
        Me.AnnoX.TabIndex = 36
        Me.AnnoX.Value = ""
        Me.AnnoX.zAllineaDx = False
        Me.AnnoX.zCaption = "Selezionare l'anno di imposta"
        Me.AnnoX.zColoreBlu = False
        Me.AnnoX.zDimensione = BrariZa.Varie.Dimensioni.Piccolo
        Me.AnnoX.zEsceAncheSeNonEsiste = False
        Me.AnnoX.zEventoBinocolo = False
        Me.AnnoX.zINIfile = ""
        Me.AnnoX.zLunCod = 50
        Me.AnnoX.zLunLabel = 200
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
        Me.McHelp1.Location = New System.Drawing.Point(8, 14)
        Me.McHelp1.Name = "McHelp1"
        Me.McHelp1.Size = New System.Drawing.Size(39, 40)
        Me.McHelp1.TabIndex = 65
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = ""
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.McHelp1.zFileDaAprire = "ComunicazPeriodicaIva-McHelp1.aspx"
        '
        'L1MeseTrim
        '
        Me.L1MeseTrim.BackColor = System.Drawing.SystemColors.Control
        Me.L1MeseTrim.ForeColor = System.Drawing.Color.Black
        Me.L1MeseTrim.Location = New System.Drawing.Point(265, 71)
        Me.L1MeseTrim.Name = "L1MeseTrim"
        Me.L1MeseTrim.Size = New System.Drawing.Size(208, 21)
        Me.L1MeseTrim.TabIndex = 60
        Me.L1MeseTrim.Value = ""
        Me.L1MeseTrim.zAllineaDx = False
        Me.L1MeseTrim.zCaption = "Periodo 1"
        Me.L1MeseTrim.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.L1MeseTrim.zLunLabel = 70
        Me.L1MeseTrim.zNomeCampoField = ""
        Me.L1MeseTrim.zPriorita = 0
        Me.L1MeseTrim.zRecordSource = ""
        Me.L1MeseTrim.zRsData = "TaInte"
        Me.L1MeseTrim.zT1Invisible = False
        '
        'L3MeseTrim
        '
        Me.L3MeseTrim.BackColor = System.Drawing.SystemColors.Control
        Me.L3MeseTrim.ForeColor = System.Drawing.Color.Black
        Me.L3MeseTrim.Location = New System.Drawing.Point(265, 125)
        Me.L3MeseTrim.Name = "L3MeseTrim"
        Me.L3MeseTrim.Size = New System.Drawing.Size(208, 21)
        Me.L3MeseTrim.TabIndex = 60
        Me.L3MeseTrim.Value = ""
        Me.L3MeseTrim.zAllineaDx = False
        Me.L3MeseTrim.zCaption = "Periodo 3"
        Me.L3MeseTrim.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.L3MeseTrim.zLunLabel = 70
        Me.L3MeseTrim.zNomeCampoField = ""
        Me.L3MeseTrim.zPriorita = 0
        Me.L3MeseTrim.zRecordSource = ""
        Me.L3MeseTrim.zRsData = "TaInte"
        Me.L3MeseTrim.zT1Invisible = False
        '
        'L2MeseTrim
        '
        Me.L2MeseTrim.BackColor = System.Drawing.SystemColors.Control
        Me.L2MeseTrim.ForeColor = System.Drawing.Color.Black
        Me.L2MeseTrim.Location = New System.Drawing.Point(265, 98)
        Me.L2MeseTrim.Name = "L2MeseTrim"
        Me.L2MeseTrim.Size = New System.Drawing.Size(208, 21)
        Me.L2MeseTrim.TabIndex = 60
        Me.L2MeseTrim.Value = ""
        Me.L2MeseTrim.zAllineaDx = False
        Me.L2MeseTrim.zCaption = "Periodo 2"
        Me.L2MeseTrim.zDimensione = BrariZa.Varie.Dimensioni.Medio
        Me.L2MeseTrim.zLunLabel = 70
        Me.L2MeseTrim.zNomeCampoField = ""
        Me.L2MeseTrim.zPriorita = 0
        Me.L2MeseTrim.zRecordSource = ""
        Me.L2MeseTrim.zRsData = "TaInte"
        Me.L2MeseTrim.zT1Invisible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(63, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 45)
        Me.Label2.TabIndex = 542
        Me.Label2.Text = "Selezionare uno o più periodi di liquidazione iva"
        Me.Label2.UseWaitCursor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(66, 179)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(407, 31)
        Me.Button1.TabIndex = 543
        Me.Button1.Text = "Prosegui"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(66, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 36)
        Me.Label1.TabIndex = 544
        Me.Label1.Text = "(se non si selezionano i periodi gli importi si possono inserire manualmente)"
        Me.Label1.UseWaitCursor = True
        '
        'InfoLicN1
        '
        Me.InfoLicN1.BackgroundImage = CType(resources.GetObject("InfoLicN1.BackgroundImage"), System.Drawing.Image)
        Me.InfoLicN1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.InfoLicN1.Location = New System.Drawing.Point(142, 1)
        Me.InfoLicN1.Margin = New System.Windows.Forms.Padding(4)
        Me.InfoLicN1.Name = "InfoLicN1"
        Me.InfoLicN1.Size = New System.Drawing.Size(450, 57)
        Me.InfoLicN1.TabIndex = 546
        Me.InfoLicN1.Visible = False
        Me.InfoLicN1.zText = "Per utilizzare tutte le funzionalità di talredor..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Fatture, ddt, ordini"& _
    " e movimen..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Frame1
        '
        Me.Frame1.AutoScroll = True
        Me.Frame1.Controls.Add(Me.McHelp1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.AnnoX)
        Me.Frame1.Controls.Add(Me.Button1)
        Me.Frame1.Controls.Add(Me.L2MeseTrim)
        Me.Frame1.Controls.Add(Me.L3MeseTrim)
        Me.Frame1.Controls.Add(Me.L1MeseTrim)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(13, 92)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(551, 282)
        Me.Frame1.TabIndex = 547
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'CL
        '
        Me.CL.AutoSize = True
        Me.CL.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CL.Location = New System.Drawing.Point(580, 92)
        Me.CL.Name = "CL"
        Me.CL.Size = New System.Drawing.Size(902, 673)
        Me.CL.TabIndex = 548
        Me.CL.Visible = False
        '
        'ComunicazPeriodicaIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(613, 410)
        Me.Controls.Add(Me.InfoLicN1)
        Me.Controls.Add(Me.CL)
        Me.Controls.Add(Me.Frame1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ComunicazPeriodicaIva"
        Me.Text = "Comunicazione liquidazioni periodiche iva"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents L1MeseTrim As BrariZa.RtCombo
    Friend WithEvents L2MeseTrim As BrariZa.RtCombo
    Friend WithEvents L3MeseTrim As BrariZa.RtCombo
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents CL As ComunicazioniAEdll.ComunLiqIvaDLL
End Class
