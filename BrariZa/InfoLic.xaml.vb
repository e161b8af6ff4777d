' A bordered panel warns the user that a window needs a license they lack, and hides itself when
' the license check passes. The constructor builds two labels at runtime: a message label and a
' clickable symbol label. The symbol switches the panel between a one-line collapsed view and a
' fixed 150-pixel expanded view. Setting Ge or Tipo reruns the license check, which writes the
' message and decides visibility. The check does nothing until Ge is set, so whichever of the two
' is assigned last is the one that takes effect. Paint applies any zText override, resizes the
' panel for the current view and draws the border.
Imports System.Windows.Forms
Imports System.Drawing
Imports MdbSQL
Public Class InfoLic
    Inherits System.Windows.Forms.Panel
    Public Db As Mdb
    ''' <summary>
    ''' These are the license kinds passed to Ge.LicenzaValida. NONDEFINITO is the default and makes
    ''' Paint warn at runtime. Modulo is an alias with the same value as COMPENSI (3).
    ''' </summary>
    Public Enum Tipi
        FATTURAPA = 10
        Full = 130
        Gold = 120
        Silver = 110
        Standard = 100
        SERVER = 90
        GRATIS = 89
        DIDATTICO = 50
        NONDEFINITO = 1000

        PDF = 2
        COMPENSI = 3
        ARCDOC = 4

        CESPITI = 5
        Modulo = COMPENSI

    End Enum
    ''' <summary>
    ''' Ge is a late-bound object: SettaLable1 calls its LicenzaValida method, so any object
    ''' assigned here must expose that method or the call fails at runtime.
    ''' </summary>
    Private _Ge As Object
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        Dim B As New Windows.Forms.Label
        B.Name = "Label1"
        B.Text = "Testo della licenza xxxxxxxx"
        B.Font = New Font(B.Font.Name, 10)
        B.Cursor = Cursors.Hand
        B.Visible = True
        B.Top = 3
        B.Left = 3
        B.AutoSize = False
        ' This leaves 14 pixels on the right for the symbol label; with a 200-pixel panel the
        ' message label is 186 wide.
        B.Width = Me.Width - 4 - 10
        ' The label is one text line high at its own font, so the collapsed view shows a single
        ' line.
        B.Height = Me.CreateGraphics.MeasureString("X", B.Font).Height
        AddHandler B.Click, AddressOf Lapre_Click
        Me.Controls.Add(B)
        ' The message label goes behind and the symbol label is later brought in front, so the
        ' symbol stays clickable where the two overlap.
        Me.Controls("Label1").SendToBack()


        Dim B2 As New Windows.Forms.Label
        B2.Name = "Apre"
        B2.Text = "Ú"
        B2.Font = New Font("Wingdings", 10)
        B2.Cursor = Cursors.Hand
        B2.Visible = True
        B2.AutoSize = True
        B2.Top = 2
        ' The symbol is right-aligned with a 2-pixel margin; Paint repeats this so the symbol
        ' follows width changes.
        B2.Left = Me.Width - B2.Width - 2
        AddHandler B2.Click, AddressOf Lapre_Click
        Me.Controls.Add(B2)
        Me.Controls("Apre").BringToFront()
    End Sub


    Public Property Ge() As Object
        Get
            Return _Ge
        End Get
        Set(ByVal value As Object)
            _Ge = value
            SettaLable1()
        End Set
    End Property

    Private _zText As String = ""
    Public Property zText As Object
        Get
            Return _zText
        End Get
        Set(ByVal value As Object)
            _zText = value
        End Set
    End Property
    Private _Tipo As Tipi = Tipi.NONDEFINITO
    Public Property Tipo() As Tipi
        Get
            Return _Tipo
        End Get
        Set(ByVal value As Tipi)
            _Tipo = value
            SettaLable1()
        End Set
    End Property
    Private Sub InfoLic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Me.Tipo = Tipi.NONDEFINITO And Not Me.DesignMode() Then
            MsgBox("Manca il tipo su InfoLIc " & Me.Name)
        End If
        Dim g As Graphics = e.Graphics
        Dim L As Windows.Forms.Label = Me.Controls("Label1")
        ' A non-empty zText overrides the message SettaLable1 wrote.
        If zText <> "" Then
            L.Text = zText
        End If
        L.Visible = True
        L.Width = Me.Width - 4 - 10
        Dim B2 As Windows.Forms.Label = Me.Controls("Apre")
        B2.Left = Me.Width - 2 - B2.Width
        ' In the collapsed state the panel is one text line plus 6 pixels of padding.
        If Me.Controls("Apre").Text = "Ú" Then
            Me.Height = Me.Controls("Label1").CreateGraphics.MeasureString("X", Me.Controls("Label1").Font).Height + 6
            L.Height = Me.CreateGraphics.MeasureString("X", L.Font).Height
        End If
        ' In the expanded state the panel is a fixed 150 pixels with a 144-pixel label, leaving 3
        ' pixels above and below.
        If Me.Controls("Apre").Text = "Ù" Then
            Me.Height = 150
            L.Height = 144

        End If
        ' This draws a one-pixel orange border on all four edges; the bottom and right lines use
        ' Height - 1 and Width - 1 so they fall inside the panel.
        Dim Pen1 As New Pen(New SolidBrush(Color.FromArgb(255, 128, 0)), 1)
        g.DrawLine(Pen1, 0, 0, Me.Width, 0)
        g.DrawLine(Pen1, 0, 0, 0, Me.Height)
        g.DrawLine(Pen1, 0, Me.Height - 1, Me.Width, Me.Height - 1)
        g.DrawLine(Pen1, Me.Width - 1, 0, Me.Width - 1, Me.Height)

    End Sub

    ''' <summary>
    ''' Flips the symbol between its two values; Refresh makes the Paint handler apply the matching
    ''' height at once.
    ''' </summary>
    Public Sub Lapre_Click()
        If Me.Controls("Apre").Text = "Ù" Then
            Me.Controls("Apre").Text = "Ú"

        Else
            Me.Controls("Apre").Text = "Ù"

        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the message and sets visibility. The panel is shown only when Ge.LicenzaValida
    ''' returns False for the current Tipo; it is hidden otherwise, including for ARCDOC and any
    ''' kind with no case.
    ''' </summary>
    Private Sub SettaLable1()
        If Me.DesignMode() Then Exit Sub
        Dim Testo As String = ""
        Dim Visibile As Boolean = True
        If Me.Ge Is Nothing Then Exit Sub
        Testo = "In prova è possibile inserire un numero limitato di operazioni" & vbCrLf
        Testo = Testo & "Per utilizzare la finestra " & vbCrLf & "'" & Me.FindForm.Text & "'" & vbCrLf
        Testo = Testo & "occorre la licenza "
        Select Case Me._Tipo
            Case Tipi.Standard
                If Me.Ge.LicenzaValida(Tipi.Standard) = False Then
                    Testo = Testo & "TalreDor BASE"
                    Me.Controls("Label1").Text = Testo
                    Visibile = False
                End If
            Case Tipi.COMPENSI
                If Me.Ge.LicenzaValida(Tipi.COMPENSI) = False Then
                    Testo = Testo & "TalreDor COMPENSI"
                    Me.Controls("Label1").Text = Testo
                    Visibile = False
                End If
            Case Tipi.PDF
                ' Unlike the other cases, the PDF check passes the string "PF" rather than an enum
                ' value.
                If Me.Ge.LicenzaValida("PF") = False Then
                    Testo = "Per usare questa funzione occorre la licenza " & vbCrLf & "TalreDor PDF"
                    Me.Controls("Label1").Text = Testo
                    Visibile = False
                End If
            Case Tipi.CESPITI
                If Me.Ge.LicenzaValida(Tipi.CESPITI) = False Then
                    ' CESPITI replaces the opening line of the shared message with one about
                    ' cespiti.
                    Testo = "In prova è possibile inserire un numero limitato di cespiti" & vbCrLf
                    Testo = Testo & "Per utilizzare la finestra " & vbCrLf & "'" & Me.FindForm.Text & "'" & vbCrLf
                    Testo = Testo & "occorre la licenza "
                    Testo = Testo & "TalreDor CESPITI"
                    Me.Controls("Label1").Text = Testo
                    Visibile = False
                End If

            Case Tipi.ARCDOC
        End Select
        ' Visibile stays True when no check failed, and in that case the panel hides.
        If Visibile = True Then
            Me.Visible = False
        Else
            Me.Visible = True
        End If
    End Sub
End Class
