Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLicenze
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLicenze))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtLicRicon = New System.Windows.Forms.TextBox()
        Me.ScadLicRicon = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.EliminaLicDidattico = New System.Windows.Forms.Button()
        Me.TxtLicCentriDiCosto = New System.Windows.Forms.TextBox()
        Me.ScadLicCentridiCosto = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxTLicWinRiba = New System.Windows.Forms.TextBox()
        Me.TxTLicFattureXML = New System.Windows.Forms.TextBox()
        Me.ScadLicWinRiba = New System.Windows.Forms.Label()
        Me.ScadLicFattureXML = New System.Windows.Forms.Label()
        Me.TxTLicAgenti = New System.Windows.Forms.TextBox()
        Me.ScadLicAgenti = New System.Windows.Forms.Label()
        Me.TxTLicComunicazioniAE = New System.Windows.Forms.TextBox()
        Me.ScadLicComunicazioniAE = New System.Windows.Forms.Label()
        Me.TxTLicLiqIva = New System.Windows.Forms.TextBox()
        Me.TxTLicArcDoc = New System.Windows.Forms.TextBox()
        Me.TxTLicCPS = New System.Windows.Forms.TextBox()
        Me.ScadLicLiqIva = New System.Windows.Forms.Label()
        Me.ScadLicArcDoc = New System.Windows.Forms.Label()
        Me.ScadLicCPS = New System.Windows.Forms.Label()
        Me.TxTLicPDF = New System.Windows.Forms.TextBox()
        Me.ScadLicDidattico = New System.Windows.Forms.Label()
        Me.ScadLicPDF = New System.Windows.Forms.Label()
        Me.TxTLicCespiti = New System.Windows.Forms.TextBox()
        Me.ScadLicCespiti = New System.Windows.Forms.Label()
        Me.TxTLicDidattico = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ScadLicFull = New System.Windows.Forms.Label()
        Me.TxTLicFull = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ScadLicGold = New System.Windows.Forms.Label()
        Me.TxTLicGold = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ScadLicSilver = New System.Windows.Forms.Label()
        Me.TxTLicSilver = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxTLicServer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EliminaLicServer = New System.Windows.Forms.Button()
        Me.ScadLicServer = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxTPI = New System.Windows.Forms.TextBox()
        Me.Conferma = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScadLicStandard = New System.Windows.Forms.Label()
        Me.TxTLicStandard = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblSnHd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ScadLicFull)
        Me.Panel1.Controls.Add(Me.TxTLicFull)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.ScadLicGold)
        Me.Panel1.Controls.Add(Me.TxTLicGold)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.ScadLicSilver)
        Me.Panel1.Controls.Add(Me.TxTLicSilver)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TxTLicServer)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.EliminaLicServer)
        Me.Panel1.Controls.Add(Me.ScadLicServer)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TxTPI)
        Me.Panel1.Controls.Add(Me.Conferma)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ScadLicStandard)
        Me.Panel1.Controls.Add(Me.TxTLicStandard)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Location = New System.Drawing.Point(5, 42)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 486)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.TxtLicRicon)
        Me.Panel2.Controls.Add(Me.ScadLicRicon)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.EliminaLicDidattico)
        Me.Panel2.Controls.Add(Me.TxtLicCentriDiCosto)
        Me.Panel2.Controls.Add(Me.ScadLicCentridiCosto)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.TxTLicWinRiba)
        Me.Panel2.Controls.Add(Me.TxTLicFattureXML)
        Me.Panel2.Controls.Add(Me.ScadLicWinRiba)
        Me.Panel2.Controls.Add(Me.ScadLicFattureXML)
        Me.Panel2.Controls.Add(Me.TxTLicAgenti)
        Me.Panel2.Controls.Add(Me.ScadLicAgenti)
        Me.Panel2.Controls.Add(Me.TxTLicComunicazioniAE)
        Me.Panel2.Controls.Add(Me.ScadLicComunicazioniAE)
        Me.Panel2.Controls.Add(Me.TxTLicLiqIva)
        Me.Panel2.Controls.Add(Me.TxTLicArcDoc)
        Me.Panel2.Controls.Add(Me.TxTLicCPS)
        Me.Panel2.Controls.Add(Me.ScadLicLiqIva)
        Me.Panel2.Controls.Add(Me.ScadLicArcDoc)
        Me.Panel2.Controls.Add(Me.ScadLicCPS)
        Me.Panel2.Controls.Add(Me.TxTLicPDF)
        Me.Panel2.Controls.Add(Me.ScadLicDidattico)
        Me.Panel2.Controls.Add(Me.ScadLicPDF)
        Me.Panel2.Controls.Add(Me.TxTLicCespiti)
        Me.Panel2.Controls.Add(Me.ScadLicCespiti)
        Me.Panel2.Controls.Add(Me.TxTLicDidattico)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(22, 177)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(583, 240)
        Me.Panel2.TabIndex = 58
        '
        'TxtLicRicon
        '
        Me.TxtLicRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLicRicon.Location = New System.Drawing.Point(238, 195)
        Me.TxtLicRicon.Margin = New System.Windows.Forms.Padding(1)
        Me.TxtLicRicon.MaxLength = 22
        Me.TxtLicRicon.Name = "TxtLicRicon"
        Me.TxtLicRicon.Size = New System.Drawing.Size(164, 20)
        Me.TxtLicRicon.TabIndex = 82
        Me.TxtLicRicon.Text = "TxtLicRicon"
        '
        'ScadLicRicon
        '
        Me.ScadLicRicon.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicRicon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicRicon.Location = New System.Drawing.Point(407, 196)
        Me.ScadLicRicon.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicRicon.Name = "ScadLicRicon"
        Me.ScadLicRicon.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicRicon.TabIndex = 83
        Me.ScadLicRicon.Text = "ScadLicRicon"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Gainsboro
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(10, 196)
        Me.Label22.Margin = New System.Windows.Forms.Padding(0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(231, 20)
        Me.Label22.TabIndex = 81
        Me.Label22.Tag = ""
        Me.Label22.Text = "AR - Riconciliazione bancaria"
        '
        'EliminaLicDidattico
        '
        Me.EliminaLicDidattico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EliminaLicDidattico.Location = New System.Drawing.Point(403, 217)
        Me.EliminaLicDidattico.Name = "EliminaLicDidattico"
        Me.EliminaLicDidattico.Size = New System.Drawing.Size(13, 23)
        Me.EliminaLicDidattico.TabIndex = 80
        Me.EliminaLicDidattico.Tag = "z"
        Me.EliminaLicDidattico.Text = "X"
        Me.EliminaLicDidattico.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EliminaLicDidattico.UseVisualStyleBackColor = True
        '
        'TxtLicCentriDiCosto
        '
        Me.TxtLicCentriDiCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLicCentriDiCosto.Location = New System.Drawing.Point(238, 69)
        Me.TxtLicCentriDiCosto.Margin = New System.Windows.Forms.Padding(1)
        Me.TxtLicCentriDiCosto.MaxLength = 22
        Me.TxtLicCentriDiCosto.Name = "TxtLicCentriDiCosto"
        Me.TxtLicCentriDiCosto.Size = New System.Drawing.Size(164, 20)
        Me.TxtLicCentriDiCosto.TabIndex = 78
        Me.TxtLicCentriDiCosto.Text = "TxtLicCentriDiCosto"
        '
        'ScadLicCentridiCosto
        '
        Me.ScadLicCentridiCosto.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicCentridiCosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicCentridiCosto.Location = New System.Drawing.Point(407, 70)
        Me.ScadLicCentridiCosto.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicCentridiCosto.Name = "ScadLicCentridiCosto"
        Me.ScadLicCentridiCosto.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicCentridiCosto.TabIndex = 79
        Me.ScadLicCentridiCosto.Text = "ScadLicCentridiCosto"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(10, 70)
        Me.Label21.Margin = New System.Windows.Forms.Padding(0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(231, 20)
        Me.Label21.TabIndex = 77
        Me.Label21.Tag = ""
        Me.Label21.Text = "A9 Centri di costo"
        '
        'TxTLicWinRiba
        '
        Me.TxTLicWinRiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicWinRiba.Location = New System.Drawing.Point(238, 153)
        Me.TxTLicWinRiba.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicWinRiba.MaxLength = 22
        Me.TxTLicWinRiba.Name = "TxTLicWinRiba"
        Me.TxTLicWinRiba.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicWinRiba.TabIndex = 74
        Me.TxTLicWinRiba.Text = "TxTLicWinRiba"
        '
        'TxTLicFattureXML
        '
        Me.TxTLicFattureXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicFattureXML.Location = New System.Drawing.Point(238, 26)
        Me.TxTLicFattureXML.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicFattureXML.MaxLength = 22
        Me.TxTLicFattureXML.Name = "TxTLicFattureXML"
        Me.TxTLicFattureXML.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicFattureXML.TabIndex = 75
        Me.TxTLicFattureXML.Text = "TxTLicFattureXML"
        '
        'ScadLicWinRiba
        '
        Me.ScadLicWinRiba.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicWinRiba.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicWinRiba.Location = New System.Drawing.Point(406, 157)
        Me.ScadLicWinRiba.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicWinRiba.Name = "ScadLicWinRiba"
        Me.ScadLicWinRiba.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicWinRiba.TabIndex = 75
        Me.ScadLicWinRiba.Text = "ScadLicWinRiba"
        '
        'ScadLicFattureXML
        '
        Me.ScadLicFattureXML.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicFattureXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicFattureXML.Location = New System.Drawing.Point(406, 26)
        Me.ScadLicFattureXML.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicFattureXML.Name = "ScadLicFattureXML"
        Me.ScadLicFattureXML.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicFattureXML.TabIndex = 76
        Me.ScadLicFattureXML.Text = "ScadLicFattureXML"
        '
        'TxTLicAgenti
        '
        Me.TxTLicAgenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicAgenti.Location = New System.Drawing.Point(238, 132)
        Me.TxTLicAgenti.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicAgenti.MaxLength = 22
        Me.TxTLicAgenti.Name = "TxTLicAgenti"
        Me.TxTLicAgenti.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicAgenti.TabIndex = 71
        Me.TxTLicAgenti.Text = "TxTLicAgenti"
        '
        'ScadLicAgenti
        '
        Me.ScadLicAgenti.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicAgenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicAgenti.Location = New System.Drawing.Point(406, 135)
        Me.ScadLicAgenti.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicAgenti.Name = "ScadLicAgenti"
        Me.ScadLicAgenti.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicAgenti.TabIndex = 72
        Me.ScadLicAgenti.Text = "ScadLicAgenti"
        '
        'TxTLicComunicazioniAE
        '
        Me.TxTLicComunicazioniAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicComunicazioniAE.Location = New System.Drawing.Point(238, 48)
        Me.TxTLicComunicazioniAE.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicComunicazioniAE.MaxLength = 22
        Me.TxTLicComunicazioniAE.Name = "TxTLicComunicazioniAE"
        Me.TxTLicComunicazioniAE.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicComunicazioniAE.TabIndex = 68
        Me.TxTLicComunicazioniAE.Text = "TxTLicComunicazioniAE"
        '
        'ScadLicComunicazioniAE
        '
        Me.ScadLicComunicazioniAE.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicComunicazioniAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicComunicazioniAE.Location = New System.Drawing.Point(406, 48)
        Me.ScadLicComunicazioniAE.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicComunicazioniAE.Name = "ScadLicComunicazioniAE"
        Me.ScadLicComunicazioniAE.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicComunicazioniAE.TabIndex = 69
        Me.ScadLicComunicazioniAE.Text = "ScadLicComunicazioniAE"
        '
        'TxTLicLiqIva
        '
        Me.TxTLicLiqIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicLiqIva.Location = New System.Drawing.Point(238, 241)
        Me.TxTLicLiqIva.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicLiqIva.MaxLength = 22
        Me.TxTLicLiqIva.Name = "TxTLicLiqIva"
        Me.TxTLicLiqIva.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicLiqIva.TabIndex = 65
        Me.TxTLicLiqIva.Text = "TxTLicLiqIva"
        Me.TxTLicLiqIva.Visible = False
        '
        'TxTLicArcDoc
        '
        Me.TxTLicArcDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicArcDoc.Location = New System.Drawing.Point(238, 90)
        Me.TxTLicArcDoc.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicArcDoc.MaxLength = 22
        Me.TxTLicArcDoc.Name = "TxTLicArcDoc"
        Me.TxTLicArcDoc.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicArcDoc.TabIndex = 59
        Me.TxTLicArcDoc.Text = "TxTLicArcDoc"
        '
        'TxTLicCPS
        '
        Me.TxTLicCPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicCPS.Location = New System.Drawing.Point(238, 174)
        Me.TxTLicCPS.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicCPS.MaxLength = 22
        Me.TxTLicCPS.Name = "TxTLicCPS"
        Me.TxTLicCPS.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicCPS.TabIndex = 50
        Me.TxTLicCPS.Text = "TxTLicCPS"
        '
        'ScadLicLiqIva
        '
        Me.ScadLicLiqIva.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicLiqIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicLiqIva.Location = New System.Drawing.Point(411, 241)
        Me.ScadLicLiqIva.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicLiqIva.Name = "ScadLicLiqIva"
        Me.ScadLicLiqIva.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicLiqIva.TabIndex = 66
        Me.ScadLicLiqIva.Text = "ScadLicLiqIva"
        Me.ScadLicLiqIva.Visible = False
        '
        'ScadLicArcDoc
        '
        Me.ScadLicArcDoc.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicArcDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicArcDoc.Location = New System.Drawing.Point(406, 91)
        Me.ScadLicArcDoc.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicArcDoc.Name = "ScadLicArcDoc"
        Me.ScadLicArcDoc.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicArcDoc.TabIndex = 60
        Me.ScadLicArcDoc.Text = "ScadLicArcDoc"
        '
        'ScadLicCPS
        '
        Me.ScadLicCPS.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicCPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicCPS.Location = New System.Drawing.Point(407, 179)
        Me.ScadLicCPS.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicCPS.Name = "ScadLicCPS"
        Me.ScadLicCPS.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicCPS.TabIndex = 51
        Me.ScadLicCPS.Text = "ScadLicCPS"
        '
        'TxTLicPDF
        '
        Me.TxTLicPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicPDF.Location = New System.Drawing.Point(238, 4)
        Me.TxTLicPDF.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicPDF.MaxLength = 22
        Me.TxTLicPDF.Name = "TxTLicPDF"
        Me.TxTLicPDF.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicPDF.TabIndex = 53
        Me.TxTLicPDF.Text = "TxTLicPDF"
        '
        'ScadLicDidattico
        '
        Me.ScadLicDidattico.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicDidattico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicDidattico.Location = New System.Drawing.Point(413, 220)
        Me.ScadLicDidattico.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicDidattico.Name = "ScadLicDidattico"
        Me.ScadLicDidattico.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicDidattico.TabIndex = 57
        Me.ScadLicDidattico.Text = "ScadLicDidattico"
        '
        'ScadLicPDF
        '
        Me.ScadLicPDF.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicPDF.Location = New System.Drawing.Point(406, 4)
        Me.ScadLicPDF.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicPDF.Name = "ScadLicPDF"
        Me.ScadLicPDF.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicPDF.TabIndex = 54
        Me.ScadLicPDF.Text = "ScadLicPDF"
        '
        'TxTLicCespiti
        '
        Me.TxTLicCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicCespiti.Location = New System.Drawing.Point(238, 111)
        Me.TxTLicCespiti.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicCespiti.MaxLength = 22
        Me.TxTLicCespiti.Name = "TxTLicCespiti"
        Me.TxTLicCespiti.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicCespiti.TabIndex = 62
        Me.TxTLicCespiti.Text = "TxTLicCespiti"
        '
        'ScadLicCespiti
        '
        Me.ScadLicCespiti.BackColor = System.Drawing.Color.Gainsboro
        Me.ScadLicCespiti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScadLicCespiti.Location = New System.Drawing.Point(406, 113)
        Me.ScadLicCespiti.Margin = New System.Windows.Forms.Padding(0)
        Me.ScadLicCespiti.Name = "ScadLicCespiti"
        Me.ScadLicCespiti.Size = New System.Drawing.Size(128, 20)
        Me.ScadLicCespiti.TabIndex = 63
        Me.ScadLicCespiti.Text = "ScadLicCespiti"
        '
        'TxTLicDidattico
        '
        Me.TxTLicDidattico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxTLicDidattico.Location = New System.Drawing.Point(238, 218)
        Me.TxTLicDidattico.Margin = New System.Windows.Forms.Padding(1)
        Me.TxTLicDidattico.MaxLength = 22
        Me.TxTLicDidattico.Name = "TxTLicDidattico"
        Me.TxTLicDidattico.Size = New System.Drawing.Size(164, 20)
        Me.TxTLicDidattico.TabIndex = 56
        Me.TxTLicDidattico.Text = "TxTLicDidattico"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Gainsboro
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 26)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(231, 20)
        Me.Label18.TabIndex = 74
        Me.Label18.Tag = ""
        Me.Label18.Text = "B4 - FattureXml (fatturazione elettronica)"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gainsboro
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(10, 156)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(231, 20)
        Me.Label19.TabIndex = 73
        Me.Label19.Tag = ""
        Me.Label19.Text = "A7 - WinRiba"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gainsboro
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 134)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(231, 20)
        Me.Label17.TabIndex = 70
        Me.Label17.Tag = ""
        Me.Label17.Text = "A6 - Agenti (calcolo provvigioni)"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 49)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(231, 20)
        Me.Label16.TabIndex = 67
        Me.Label16.Tag = ""
        Me.Label16.Text = "B2 - ComunicazioniAE (Liq.Iva ed esterometro)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 241)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(231, 20)
        Me.Label8.TabIndex = 64
        Me.Label8.Tag = ""
        Me.Label8.Text = "B1 - Comun.Liquidazioni Iva (obsoleto)"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 20)
        Me.Label7.TabIndex = 52
        Me.Label7.Tag = ""
        Me.Label7.Text = "A2 - Esportazione in PDF"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 177)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(231, 20)
        Me.Label5.TabIndex = 49
        Me.Label5.Tag = ""
        Me.Label5.Text = "A3 - CU certificazione unica lavoratori autonomi"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 91)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(231, 20)
        Me.Label11.TabIndex = 58
        Me.Label11.Tag = ""
        Me.Label11.Text = "A4 - ArcDoc Archiviazione ottica documenti"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 112)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(231, 20)
        Me.Label12.TabIndex = 61
        Me.Label12.Tag = ""
        Me.Label12.Text = "A5 - Gestione cespiti"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(10, 220)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(231, 20)
        Me.Label10.TabIndex = 55
        Me.Label10.Tag = ""
        Me.Label10.Text = "DD - Licenza per uso didattico"
        '
        'ScadLicFull
        '
        Me.ScadLicFull.AutoSize = True
        Me.ScadLicFull.Location = New System.Drawing.Point(444, 109)
        Me.ScadLicFull.Margin = New System.Windows.Forms.Padding(3)
        Me.ScadLicFull.Name = "ScadLicFull"
        Me.ScadLicFull.Size = New System.Drawing.Size(78, 16)
        Me.ScadLicFull.TabIndex = 55
        Me.ScadLicFull.Text = "ScadLicFull"
        '
        'TxTLicFull
        '
        Me.TxTLicFull.Location = New System.Drawing.Point(262, 106)
        Me.TxTLicFull.MaxLength = 22
        Me.TxTLicFull.Name = "TxTLicFull"
        Me.TxTLicFull.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicFull.TabIndex = 54
        Me.TxTLicFull.Text = "TxTLicFull"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(48, 106)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 16)
        Me.Label13.TabIndex = 53
        Me.Label13.Tag = ""
        Me.Label13.Text = "M7 - Full"
        '
        'ScadLicGold
        '
        Me.ScadLicGold.AutoSize = True
        Me.ScadLicGold.Location = New System.Drawing.Point(444, 84)
        Me.ScadLicGold.Margin = New System.Windows.Forms.Padding(3)
        Me.ScadLicGold.Name = "ScadLicGold"
        Me.ScadLicGold.Size = New System.Drawing.Size(86, 16)
        Me.ScadLicGold.TabIndex = 51
        Me.ScadLicGold.Text = "ScadLicGold"
        '
        'TxTLicGold
        '
        Me.TxTLicGold.Location = New System.Drawing.Point(262, 81)
        Me.TxTLicGold.MaxLength = 22
        Me.TxTLicGold.Name = "TxTLicGold"
        Me.TxTLicGold.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicGold.TabIndex = 50
        Me.TxTLicGold.Text = "TxTLicGold"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(49, 81)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 49
        Me.Label14.Tag = ""
        Me.Label14.Text = "M5 - Gold"
        '
        'ScadLicSilver
        '
        Me.ScadLicSilver.AutoSize = True
        Me.ScadLicSilver.Location = New System.Drawing.Point(444, 59)
        Me.ScadLicSilver.Margin = New System.Windows.Forms.Padding(3)
        Me.ScadLicSilver.Name = "ScadLicSilver"
        Me.ScadLicSilver.Size = New System.Drawing.Size(91, 16)
        Me.ScadLicSilver.TabIndex = 48
        Me.ScadLicSilver.Text = "ScadLicSilver"
        '
        'TxTLicSilver
        '
        Me.TxTLicSilver.Location = New System.Drawing.Point(262, 56)
        Me.TxTLicSilver.MaxLength = 22
        Me.TxTLicSilver.Name = "TxTLicSilver"
        Me.TxTLicSilver.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicSilver.TabIndex = 47
        Me.TxTLicSilver.Text = "TxTLicSilver"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 56)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 16)
        Me.Label9.TabIndex = 46
        Me.Label9.Tag = ""
        Me.Label9.Text = "M3 - Silver"
        '
        'TxTLicServer
        '
        Me.TxTLicServer.Location = New System.Drawing.Point(262, 137)
        Me.TxTLicServer.MaxLength = 20
        Me.TxTLicServer.Name = "TxTLicServer"
        Me.TxTLicServer.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicServer.TabIndex = 20
        Me.TxTLicServer.Text = "TxTLicServer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(269, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "numero licenza"
        '
        'EliminaLicServer
        '
        Me.EliminaLicServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EliminaLicServer.Location = New System.Drawing.Point(436, 137)
        Me.EliminaLicServer.Name = "EliminaLicServer"
        Me.EliminaLicServer.Size = New System.Drawing.Size(13, 23)
        Me.EliminaLicServer.TabIndex = 23
        Me.EliminaLicServer.Tag = "z"
        Me.EliminaLicServer.Text = "X"
        Me.EliminaLicServer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.EliminaLicServer.UseVisualStyleBackColor = True
        '
        'ScadLicServer
        '
        Me.ScadLicServer.AutoSize = True
        Me.ScadLicServer.Location = New System.Drawing.Point(448, 140)
        Me.ScadLicServer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ScadLicServer.Name = "ScadLicServer"
        Me.ScadLicServer.Size = New System.Drawing.Size(97, 16)
        Me.ScadLicServer.TabIndex = 21
        Me.ScadLicServer.Text = "ScadLicServer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 140)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "SE - Licenza Server"
        '
        'TxTPI
        '
        Me.TxTPI.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxTPI.Location = New System.Drawing.Point(362, 423)
        Me.TxTPI.MaxLength = 16
        Me.TxTPI.Name = "TxTPI"
        Me.TxTPI.Size = New System.Drawing.Size(137, 22)
        Me.TxTPI.TabIndex = 18
        '
        'Conferma
        '
        Me.Conferma.Location = New System.Drawing.Point(261, 451)
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Size = New System.Drawing.Size(166, 28)
        Me.Conferma.TabIndex = 3
        Me.Conferma.Text = "Conferma licenze"
        Me.Conferma.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(97, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 16)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "inserisci qui la partita iva o il codice fiscale"
        '
        'ScadLicStandard
        '
        Me.ScadLicStandard.AutoSize = True
        Me.ScadLicStandard.Location = New System.Drawing.Point(444, 33)
        Me.ScadLicStandard.Margin = New System.Windows.Forms.Padding(3)
        Me.ScadLicStandard.Name = "ScadLicStandard"
        Me.ScadLicStandard.Size = New System.Drawing.Size(112, 16)
        Me.ScadLicStandard.TabIndex = 2
        Me.ScadLicStandard.Text = "ScadLicStandard"
        '
        'TxTLicStandard
        '
        Me.TxTLicStandard.Location = New System.Drawing.Point(262, 30)
        Me.TxTLicStandard.MaxLength = 22
        Me.TxTLicStandard.Name = "TxTLicStandard"
        Me.TxTLicStandard.Size = New System.Drawing.Size(174, 22)
        Me.TxTLicStandard.TabIndex = 1
        Me.TxTLicStandard.Text = "TxTLicStandard"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Tag = ""
        Me.Label4.Text = "M1 - Standard"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 159)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 16)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Opzionali:"
        '
        'LblSnHd
        '
        Me.LblSnHd.AutoSize = True
        Me.LblSnHd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblSnHd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSnHd.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblSnHd.Location = New System.Drawing.Point(364, 9)
        Me.LblSnHd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSnHd.Name = "LblSnHd"
        Me.LblSnHd.Size = New System.Drawing.Size(78, 20)
        Me.LblSnHd.TabIndex = 1
        Me.LblSnHd.Text = "LblSnHd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 13)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "numero seriale"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(152, 538)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(376, 40)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Clicca qui per usare TalreDor in prova"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.GeneralCls.My.Resources.Resources.LogoGrande1
        Me.PictureBox1.Location = New System.Drawing.Point(5, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(158, 47)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'FrmLicenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(628, 587)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblSnHd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FrmLicenze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inserimento licenze"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ScadLicStandard As System.Windows.Forms.Label
    Friend WithEvents TxTLicStandard As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblSnHd As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Conferma As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxTPI As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicServer As System.Windows.Forms.Label
    Friend WithEvents TxTLicServer As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents EliminaLicServer As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ScadLicGold As System.Windows.Forms.Label
    Friend WithEvents TxTLicGold As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ScadLicSilver As System.Windows.Forms.Label
    Friend WithEvents TxTLicSilver As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ScadLicFull As System.Windows.Forms.Label
    Friend WithEvents TxTLicFull As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxTLicLiqIva As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicLiqIva As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxTLicArcDoc As System.Windows.Forms.TextBox
    Friend WithEvents TxTLicCPS As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicArcDoc As System.Windows.Forms.Label
    Friend WithEvents ScadLicCPS As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxTLicPDF As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ScadLicPDF As System.Windows.Forms.Label
    Friend WithEvents ScadLicDidattico As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxTLicCespiti As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicCespiti As System.Windows.Forms.Label
    Friend WithEvents TxTLicDidattico As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxTLicComunicazioniAE As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicComunicazioniAE As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxTLicAgenti As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicAgenti As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxTLicFattureXML As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicFattureXML As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxTLicWinRiba As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicWinRiba As System.Windows.Forms.Label
    Friend WithEvents TxtLicCentriDiCosto As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicCentridiCosto As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents EliminaLicDidattico As System.Windows.Forms.Button
    Friend WithEvents TxtLicRicon As System.Windows.Forms.TextBox
    Friend WithEvents ScadLicRicon As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
