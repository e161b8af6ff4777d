' Dialog that asks AiAssociaConto for account suggestions for one line and returns the code the
' user picks. The parameterised constructor stores the context fields and prefills the editable
' description. BtnChiedi_Click, also reached with F5, sends that context and the current
' description text to ChiediConsigli. RiempiGriglia then shows the suggestions, and each selection
' change updates ContoScelto and the confidence panel. Applying sets Applicato and DialogResult
' OK, while cancelling or closing sets Cancel; the parameterless constructor leaves db as Nothing
' and every context string empty.
Imports System.Drawing.Drawing2D

''' <summary>
''' Dialog per il consiglio del conto su una riga.
''' La descrizione visualizzata è prevalorizzata dal chiamante e
''' può essere modificata dall'utente prima di chiedere il consiglio.
''' </summary>
Public Class FrmAiAssociaConto
    Public Property ContoScelto As String = ""
    Public Property Applicato As Boolean = False

    Private db As MdbSQL.Mdb
    Private tipoRiva As String = ""
    Private fornitore As String = ""
    Private schedaFornitore As String = ""
    Private contoAttuale As String = ""
    Private aliquota As String = ""
    Private natura As String = ""
    Private righeXml As String = ""
    Private descrIniziale As String = ""
    ''' <summary>
    ''' Stays Nothing until the first request, and RiempiGriglia returns early while it is.
    ''' </summary>
    Private consigli As List(Of ConsiglioContoAi)

    ''' <summary>
    ''' Mouse position inside the header at press time. MouseMove shifts the form by the difference:
    ''' pressed at X=100 and moved to X=110 gives Left += 10, and since the header moves with the
    ''' form, the next event reports X near 100 again.
    ''' </summary>
    Private dragX As Integer
    Private dragY As Integer
    Private dragging As Boolean

    Public Sub New()
        InitializeComponent()
        ApplicaStiliGriglia()
    End Sub

    Public Sub New(database As MdbSQL.Mdb, tipoRivaX As String, fornitoreX As String, schedaFornitoreX As String, contoAttualeX As String, aliquotaX As String, naturaX As String, descrInizialeX As String, righeXmlX As String)
        InitializeComponent()
        ApplicaStiliGriglia()
        db = database
        tipoRiva = tipoRivaX
        fornitore = fornitoreX
        schedaFornitore = schedaFornitoreX
        contoAttuale = contoAttualeX
        aliquota = aliquotaX
        natura = naturaX
        descrIniziale = descrInizialeX
        righeXml = righeXmlX
        txtDescrizione.Text = descrIniziale
        AggiornaIntestazione()
    End Sub

    Private Sub ApplicaStiliGriglia()
        grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(72, 42, 140)
        grid.ColumnHeadersDefaultCellStyle.ForeColor = Color.White
        grid.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI Semibold", 9.0F)
        grid.DefaultCellStyle.SelectionBackColor = Color.FromArgb(220, 210, 255)
        grid.DefaultCellStyle.SelectionForeColor = Color.FromArgb(40, 30, 70)
    End Sub

    Private Sub Header_MouseDown(sender As Object, e As MouseEventArgs) Handles pnlHeader.MouseDown, lblTitolo.MouseDown
        If e.Button = MouseButtons.Left Then
            dragging = True
            dragX = e.X
            dragY = e.Y
        End If
    End Sub

    Private Sub Header_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlHeader.MouseMove, lblTitolo.MouseMove
        ' No MouseUp handler is attached, so a move without the left button held is what ends the
        ' drag.
        If dragging AndAlso e.Button = MouseButtons.Left Then
            Left += e.X - dragX
            Top += e.Y - dragY
        Else
            dragging = False
        End If
    End Sub

    Private Sub AggiornaIntestazione()
        lblFornitore.Text = If(fornitore = "", "(fornitore/cliente non indicato)", fornitore)
        ' The current account is appended only when the caller supplied one.
        If contoAttuale <> "" Then lblFornitore.Text += "    ·    conto riga  " & contoAttuale
        lblStato.Text = "Modello: " & AiAssociaConto.Modello()
    End Sub

    Private Sub PnlHeader_Paint(sender As Object, e As PaintEventArgs) Handles pnlHeader.Paint
        Dim r As Rectangle = pnlHeader.ClientRectangle
        Using brush As New LinearGradientBrush(r, Color.FromArgb(72, 42, 140), Color.FromArgb(124, 72, 210), LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(brush, r)
        End Using
    End Sub

    Private Sub Frm_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Using p As New Pen(Color.FromArgb(180, 160, 220), 1.0F)
            e.Graphics.DrawRectangle(p, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        End Using
    End Sub

    Private Sub Frm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
        ' The handler is called directly with Nothing arguments, which it does not read.
        If e.KeyCode = Keys.F5 Then BtnChiedi_Click(Nothing, Nothing)
    End Sub

    '==================================================================
    ' Consiglio AI
    '==================================================================
    Private Sub BtnChiedi_Click(sender As Object, e As EventArgs) Handles btnChiedi.Click
        Dim apiKey As String = AiAssociaConto.LeggiApiKey()
        ' An empty key stops before any control is disabled, so there is nothing to restore.
        If apiKey = "" Then
            MessageBox.Show("Manca la chiave OpenAI in App.config (OpenAiApiKey).", "Consiglio conto AI", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        lblStato.Text = "Analisi in corso..."
        btnChiedi.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Lets the status text and wait cursor repaint before the call, which runs on the UI
        ' thread.
        Application.DoEvents()

        ' Checked after the call; a non-empty value is treated as failure, and the grid and
        ' previous suggestions are left as they were.
        Dim err As String = ""
        ' Usiamo testo descrizione così com`è
        consigli = AiAssociaConto.ChiediConsigli(db, _
                                                 apiKey, _
                                                 tipoRiva, _
                                                 schedaFornitore, _
                                                 contoAttuale, _
                                                 aliquota, _
                                                 natura, _
                                                 txtDescrizione.Text, _
                                                 righeXml, _
                                                 err)

        ' Restored before the error check so the success path and the error path both leave the
        ' form usable.
        btnChiedi.Enabled = True
        Me.Cursor = Cursors.Default

        If err <> "" Then
            lblStato.Text = "Errore"
            MessageBox.Show(err, "Consiglio conto AI", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        RiempiGriglia()
        lblStato.Text = "Pronto  ·  " & consigli.Count.ToString & " proposte"
    End Sub

    Private Sub RiempiGriglia()
        grid.Rows.Clear()
        ' Clears the previous choice so a stale code cannot be applied once the grid is refilled.
        ContoScelto = ""
        btnApplica.Enabled = False
        If consigli Is Nothing Then Return
        For Each c As ConsiglioContoAi In consigli
            ' Confidenza is scaled to a whole percentage, for example 0.873 → 87.3 → "87%".
            ' AggiornaDettaglio later parses this text back.
            Dim confStr As String = Format(c.Confidenza * 100, "0") & "%"
            Dim idx As Integer = grid.Rows.Add(c.Cod, c.DescrizioneConto, confStr, c.Motivo)
            ' A suggestion marked as recommended gets a larger semibold font so it stands out.
            If c.Consigliato Then
                grid.Rows(idx).DefaultCellStyle.Font = New Font("Segoe UI Semibold", 9.5F)
            End If
        Next
        ' Selecting the first row at once sets ContoScelto through AggiornaDettaglio, so Applica
        ' can be enabled right away.
        If grid.Rows.Count > 0 Then
            grid.ClearSelection()
            grid.Rows(0).Selected = True
            btnApplica.Enabled = True
            AggiornaDettaglio()
        End If
    End Sub

    Private Sub Grid_SelectionChanged(sender As Object, e As EventArgs) Handles grid.SelectionChanged
        AggiornaDettaglio()
    End Sub

    Private Sub AggiornaDettaglio()
        ' SelectionChanged can fire with no row selected, for example while Rows.Clear runs.
        If grid.SelectedRows.Count = 0 Then Return
        Dim r As DataGridViewRow = grid.SelectedRows(0)
        ContoScelto = CStr(r.Cells(0).Value)
        lblMotivo.Text = CStr(r.Cells(3).Value)
        lblConf.Text = "confidenza  " & CStr(r.Cells(2).Value)
        ' The percentage is read back from the cell text: "87%" → 87 gives the green band (80 and
        ' up), 45–79 gives amber, and anything lower gives red. Text that fails to parse leaves n
        ' at 0, so it also shows red.
        Dim s As String = CStr(r.Cells(2).Value).Replace("%", "")
        Dim n As Decimal = 0
        Decimal.TryParse(s, n)
        If n >= 80 Then
            pnlConf.BackColor = Color.FromArgb(210, 245, 222)
            lblConf.ForeColor = Color.FromArgb(20, 120, 70)
        ElseIf n >= 45 Then
            pnlConf.BackColor = Color.FromArgb(255, 242, 200)
            lblConf.ForeColor = Color.FromArgb(140, 100, 20)
        Else
            pnlConf.BackColor = Color.FromArgb(255, 224, 224)
            lblConf.ForeColor = Color.FromArgb(160, 40, 40)
        End If
    End Sub

    Private Sub Grid_DoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid.CellDoubleClick
        ' Double-clicking the column header reports RowIndex -1, which must not apply anything.
        If e.RowIndex < 0 Then Return
        BtnApplica_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnApplica_Click(sender As Object, e As EventArgs) Handles btnApplica.Click
        ' With no code selected the dialog simply stays open.
        If ContoScelto = "" Then Return
        Applicato = True
        DialogResult = DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Shared by both close buttons, so closing either way never reports an applied account.
    ''' </summary>
    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click, btnChiudi.Click
        Applicato = False
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
