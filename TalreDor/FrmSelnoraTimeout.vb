''' <summary>
''' Builds a fixed-width error dialog entirely in code, with no designer layout. The constructor
''' stores the caller's texts, sets the base font and calls InitLayout, so every control exists
''' before ShowDialog. InitLayout stacks the sections top to bottom: an orange header, the wrapped
''' message, an optional SDI code box, an optional promo box and the OK button. A running vertical
''' cursor y positions each section, and measured text heights size the labels. The final client
''' height follows the content, clamped between 238 and 900 pixels. An empty optional argument
''' either falls back to a default Italian caption or drops its section.
''' </summary>
Public Class FrmSelnoraTimeout
  Inherits Form
  ' =========================================================================
  '  FrmSelnoraTimeout
  '  Form simile a MsgBox per visualizzare errori di connessione Selnora/SFTP.
  '  Uso:  Dim f As New FrmSelnoraTimeout(messaggio, codiceSdi, sdiIntest, promoTitolo, promoTesto)
  '        f.ShowDialog(Me)
  ' =========================================================================

  Private ReadOnly _messaggio As String
  ''' <summary>
  ''' Trimmed in InitLayout; when blank after trimming, the whole code box is omitted and no
  ''' vertical space is reserved for it.
  ''' </summary>
  Private ReadOnly _codiceSdi As String
  Private ReadOnly _sdiIntest As String
  Private ReadOnly _promoTitolo As String
  Private ReadOnly _promoTesto As String
  Private ReadOnly _formTitolo As String
  Private ReadOnly _headerIntest As String
  Private ReadOnly _headerTitolo As String
  Private ReadOnly _pulsanteOk As String

  ''' <summary>
  ''' Only messaggio is required. Every optional text defaults to "", which InitLayout reads as "not
  ''' supplied": captions fall back to built-in defaults and optional sections are skipped.
  ''' </summary>
  Public Sub New(messaggio As String,
                 Optional codiceSdi As String = "",
                 Optional sdiIntest As String = "",
                 Optional promoTitolo As String = "",
                 Optional promoTesto As String = "",
                 Optional formTitolo As String = "",
                 Optional headerIntest As String = "",
                 Optional headerTitolo As String = "",
                 Optional pulsanteOk As String = "")
    _messaggio = messaggio
    _codiceSdi = codiceSdi
    _sdiIntest = sdiIntest
    _promoTitolo = promoTitolo
    _promoTesto = promoTesto
    _formTitolo = formTitolo
    _headerIntest = headerIntest
    _headerTitolo = headerTitolo
    _pulsanteOk = pulsanteOk
    ' Imposta il font prima di costruire il layout
    Me.Font = New Font("Segoe UI", 9.0F)
    ' Controls that get no font of their own inherit this Segoe UI 9 form font, including the
    ' button's fallback sizing.
    InitLayout()
  End Sub


  Private Sub InitLayout()
    ' ---- Proprietà form --------------------------------------------------
    Text = If(_formTitolo <> "", _formTitolo, "Selnora - Errore di connessione")
    ' Fixed border and no maximize or minimize box keep the window at the computed size, because
    ' every control uses absolute pixel coordinates inside a 520-wide client area.
    FormBorderStyle = FormBorderStyle.FixedDialog
    MaximizeBox = False
    MinimizeBox = False
    StartPosition = FormStartPosition.CenterScreen
    BackColor = Color.White

    ' ---- Header panel (arancione) ----------------------------------------
    Dim hdrPanel As New Panel()
    hdrPanel.BackColor = Color.FromArgb(204, 80, 0)
    hdrPanel.Dock = DockStyle.Top
    ' The height 78 is reused as the Y of the separator line below, and the content cursor starts
    ' at 95 (78 + 3 for the line + 14 gap).
    hdrPanel.Height = 78
    Controls.Add(hdrPanel)

    ' Icona warning
    Dim lblIcona As New Label()
    lblIcona.Text = "⚠"
    lblIcona.Font = New Font("Segoe UI", 28, FontStyle.Regular, GraphicsUnit.Point)
    lblIcona.ForeColor = Color.FromArgb(255, 200, 100)
    lblIcona.BackColor = Color.Transparent
    lblIcona.Location = New Point(14, 12)
    lblIcona.Size = New Size(50, 52)
    lblIcona.TextAlign = ContentAlignment.MiddleCenter
    hdrPanel.Controls.Add(lblIcona)

    ' Titolo header
    Dim lblHdr As New Label()
    lblHdr.Text = If(_headerTitolo <> "", _headerTitolo, "Errore di connessione")
    lblHdr.Font = New Font("Segoe UI", 14, FontStyle.Bold)
    lblHdr.ForeColor = Color.White
    lblHdr.BackColor = Color.Transparent
    lblHdr.Location = New Point(70, 12)
    lblHdr.Size = New Size(430, 28)
    hdrPanel.Controls.Add(lblHdr)

    ' Intestatore nell'header (es. "Fatturazione Elettronica PA")
    If _headerIntest <> "" Then
      Dim lblHdrIntest As New Label()
      lblHdrIntest.Text = _headerIntest
      lblHdrIntest.Font = New Font("Segoe UI", 9)
      lblHdrIntest.ForeColor = Color.FromArgb(255, 210, 170)
      lblHdrIntest.BackColor = Color.Transparent
      lblHdrIntest.Location = New Point(71, 42)
      lblHdrIntest.Size = New Size(430, 20)
      hdrPanel.Controls.Add(lblHdrIntest)
    End If

    ' ---- Linea separatrice arancione sotto l'header ----------------------
    Dim liniaSep As New Panel()
    liniaSep.BackColor = Color.FromArgb(240, 110, 10)
    liniaSep.Location = New Point(0, 78)
    ' Width 520 matches the ClientSize width set at the end, so the line spans the full dialog.
    liniaSep.Size = New Size(520, 3)
    Controls.Add(liniaSep)

    Dim y As Integer = 95   ' cursore verticale corrente

    ' ---- Messaggio di errore principale ----------------------------------
    Dim msgH As Integer
    Using mf As New Font("Segoe UI", 9.5F)
      ' Measures the message wrapped at 476 px, the label's own width and font, with unbounded
      ' height, so the label is exactly as tall as its wrapped text.
      Dim msgSz = TextRenderer.MeasureText(_messaggio, mf, New Size(476, Integer.MaxValue), TextFormatFlags.WordBreak)
      ' Adds 4 px of padding with a floor of 36. A measured height of 17 gives 36, and 68 gives
      ' 72.
      msgH = Math.Max(msgSz.Height + 4, 36)
    End Using

    Dim lblMsg As New Label()
    lblMsg.Text = _messaggio
    lblMsg.Font = New Font("Segoe UI", 9.5F)
    lblMsg.ForeColor = Color.FromArgb(45, 45, 45)
    lblMsg.Location = New Point(22, y)
    lblMsg.Size = New Size(476, msgH)
    Controls.Add(lblMsg)
    ' y is the only link between sections; each block must advance it by its own height plus a
    ' gap, or the next block overlaps.
    y += msgH + 10

    ' ---- Separatore sotto il messaggio ----------------------------------
    Dim sep As New Panel()
    sep.BackColor = Color.FromArgb(220, 220, 220)
    sep.Location = New Point(22, y)
    sep.Size = New Size(476, 1)
    Controls.Add(sep)
    ' Skips the 1-pixel line plus an 11-pixel gap.
    y += 12

    ' ---- Codice SDI (se fornito) -----------------------------------------
    Dim codSdiTrimmed As String = _codiceSdi.Trim()
    Dim sdiIntest As String = _sdiIntest.Trim()
    If codSdiTrimmed <> "" Then
      ' With a heading, the heading sits at 8 and the code at 26, 28 tall, so 56 pixels; without
      ' one, the code starts at 8 and 42 pixels suffice.
      Dim chH As Integer = If(sdiIntest <> "", 56, 42)
      Dim chPanel As New Panel()
      chPanel.BackColor = Color.FromArgb(248, 248, 248)
      chPanel.Location = New Point(22, y)
      chPanel.Size = New Size(476, chH)
      Me.Controls.Add(chPanel)

      Dim codY As Integer = 8
      If sdiIntest <> "" Then
        Dim lblIntest As New Label()
        lblIntest.Text = sdiIntest
        lblIntest.Font = New Font("Segoe UI", 8.5F, FontStyle.Bold)
        lblIntest.ForeColor = Color.FromArgb(70, 70, 70)
        lblIntest.Location = New Point(10, 8)
        lblIntest.Size = New Size(456, 18)
        chPanel.Controls.Add(lblIntest)
        codY = 26
      End If

      Dim lblCod As New Label()
      lblCod.Text = codSdiTrimmed
      lblCod.Font = New Font("Consolas", 16, FontStyle.Bold)
      lblCod.ForeColor = Color.FromArgb(204, 80, 0)
      lblCod.Location = New Point(10, codY)
      lblCod.Size = New Size(456, 28)
      chPanel.Controls.Add(lblCod)

      y += chH + 8
    End If

    ' ---- Box promozionale (se titolo o testo presenti) -------------------
    Dim pTitolo As String = _promoTitolo.Trim()
    Dim pTesto As String = _promoTesto.Trim()
    ' The box appears when either trimmed text is non-empty; each label is created only for its
    ' own non-empty text.
    If pTitolo <> "" OrElse pTesto <> "" Then
      '
      ' Calcola altezze dinamiche
      '
      Dim titH As Integer = 0
      Dim txtH As Integer = 0

      If pTitolo <> "" Then
        Using tf As New Font("Segoe UI", 9.0F, FontStyle.Bold)
          ' 448 is the panel width 476 minus the 14-pixel label indent on each side, matching the
          ' label width set below.
          Dim sz = TextRenderer.MeasureText(pTitolo, tf, New Size(448, Integer.MaxValue), TextFormatFlags.WordBreak)
          titH = Math.Max(sz.Height, 20)
        End Using
      End If
      If pTesto <> "" Then
        Using tf As New Font("Segoe UI", 8.5F)
          Dim sz = TextRenderer.MeasureText(pTesto, tf, New Size(448, Integer.MaxValue), TextFormatFlags.WordBreak)
          txtH = Math.Max(sz.Height, 24)
        End Using
      End If

      ' The height is top padding plus both texts, the inter-text gap and bottom padding. Title 20
      ' and text 24 give 14+20+8+24+16 = 82; a title alone gives 14+20+16 = 50.
      Dim pnlH As Integer = 14 + titH + If(titH > 0 AndAlso txtH > 0, 8, 0) + txtH + 16

      '
      ' Pannello arancione chiaro
      '
      Dim promoPanel As New Panel()
      promoPanel.BackColor = Color.FromArgb(255, 245, 230)
      promoPanel.Location = New Point(22, y)
      promoPanel.Size = New Size(476, pnlH)
      Controls.Add(promoPanel)

      ' Barra laterale arancione piena
      Dim accBar As New Panel()
      accBar.BackColor = Color.FromArgb(204, 80, 0)
      accBar.Location = New Point(0, 0)
      ' The accent bar takes the computed panel height, so it always runs the full height of the
      ' box.
      accBar.Size = New Size(4, pnlH)
      promoPanel.Controls.Add(accBar)

      Dim iy As Integer = 10

      If pTitolo <> "" Then
        Dim lblPT As New Label()
        lblPT.Text = pTitolo
        lblPT.Font = New Font("Segoe UI", 9.0F, FontStyle.Bold)
        lblPT.ForeColor = Color.FromArgb(160, 50, 0)
        lblPT.Location = New Point(14, iy)
        lblPT.Size = New Size(448, titH)
        promoPanel.Controls.Add(lblPT)
        ' The 6-pixel gap is added only when a body text follows the title.
        iy += titH + If(txtH > 0, 6, 0)
      End If

      If pTesto <> "" Then
        Dim lblPX As New Label()
        lblPX.Text = pTesto
        lblPX.Font = New Font("Segoe UI", 8.5F)
        lblPX.ForeColor = Color.FromArgb(90, 55, 10)
        lblPX.Location = New Point(14, iy)
        lblPX.Size = New Size(448, txtH)
        promoPanel.Controls.Add(lblPX)
      End If

      y += pnlH + 18
    End If

    ' ---- Bottone OK -------------------------------------------------------
    Dim btnH As Integer = 34
    ' With no code box or promo and a 36-pixel message, y = 95+46+12 = 153 and totH = 207, raised
    ' to the 238 minimum. Controls placed beyond the 900 cap fall outside the client area.
    Dim totH As Integer = y + btnH + 20
    totH = Math.Min(Math.Max(totH, 238), 900)
    ClientSize = New Size(520, totH)

    Dim btn As New Button()
    btn.Text = If(_pulsanteOk <> "", _pulsanteOk, "OK")
    btn.Font = New Font("Segoe UI", 9)
    btn.Size = New Size(100, btnH)
    ' Anchored to the final client height rather than to y, so with the 238 minimum it sits at
    ' 188. X 210 centres the 100-wide button in 520.
    btn.Location = New Point(210, ClientSize.Height - btnH - 16)
    btn.FlatStyle = FlatStyle.System
    ' Closing is the only action, and the button sets no DialogResult of its own. AcceptButton
    ' also lets Enter trigger it.
    AddHandler btn.Click, Sub(s, ev) Close()
    AcceptButton = btn
    Controls.Add(btn)
  End Sub


End Class
