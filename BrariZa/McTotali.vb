''' <summary>
''' A user control that shows a caption and a formatted numeric total side by side. Setting Value
''' formats the number with the mask into the total label. Paint sets the caption text, rebuilds
''' fonts only when the size preset differs from the last one applied, and then lays out both labels
''' and resizes the control. The total label's width is measured from the mask text itself, and the
''' control either grows to fit its content or keeps a fixed width with the total aligned right.
''' Each property setter calls Refresh, so the new layout is painted at once.
''' </summary>
Public Class McTotali


    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form. 
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub
    Private _ZLarghezza As Integer = 0
    <System.ComponentModel.Category(".Mc")> _
    Public Property ZLarghezza() As Integer
        Get
            Return _ZLarghezza
        End Get
        Set(value As Integer)
            _ZLarghezza = value
            Me.Refresh()
        End Set
    End Property
    Private _zNoBordo As Boolean = False
    <System.ComponentModel.Category(".Mc")> _
    Public Property zNoBordo() As Boolean
        Get
            Return _zNoBordo
        End Get
        Set(value As Boolean)
            _zNoBordo = value
            Me.Refresh()
        End Set
    End Property
    Private _Dimensioni As Integer = Dimensioni.Normale
    ''' <summary>
    ''' Remembers the last preset turned into fonts so Paint skips rebuilding them. Starting at -1
    ''' makes the first Paint apply the fonts as long as no preset has that value.
    ''' </summary>
    Private _DimensioneApplicata As Integer = -1
    <System.ComponentModel.Category(".Mc")> _
    Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensioni
        End Get
        Set(value As Varie.Dimensioni)
            _Dimensioni = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Used both to format Value and, in Paint, to measure the total label's width. Changing it
    ''' does not reformat the text already shown until Value is set again.
    ''' </summary>
    Private _Maschera As String = "#,###,##0.00"
    <System.ComponentModel.Category(".Mc")> _
    Public Property zMaschera() As String
        Get
            Return _Maschera
        End Get
        Set(value As String)
            _Maschera = value
            Me.Refresh()
        End Set
    End Property

    Private _Caption As String = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property zCaption() As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            Me.Refresh()
        End Set
    End Property

    Private Sub McTotali_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        SuspendLayout()

        Try
            If zNoBordo = True Then BorderStyle = Windows.Forms.BorderStyle.None
            ' InStr is 1-based, so its result minus 1 is the length of the text before the first
            ' space in the sender's description.
            If DesignMode = True Then Ltot.Text = sender.ToString.Substring(0, InStr(sender.ToString, " ") - 1)

            If _Caption <> "" Then
                Ldescr.Text = _Caption
            Else
                ' An empty caption falls back to this default text.
                Ldescr.Text = "Totale"
            End If
            If _Dimensioni <> _DimensioneApplicata Then
            Select Case zDimensione
                Case Dimensioni.MoltoPiccolo
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 7.0!))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 7.0!))
                Case Dimensioni.Piccolo
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 8.0!))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 8.0!))
                Case Dimensioni.Intermedio
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 9.0!))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 9.0!))

                Case Dimensioni.Normale
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 10.0!))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 10.0!))
                Case Dimensioni.Grande
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 11.0!))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 11.0!))
                Case Dimensioni.Grande_Bold
                    ImpostaFont(Ldescr, New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold))
                    ImpostaFont(Ltot, New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold))
            End Select
                _DimensioneApplicata = _Dimensioni
            End If


            Ldescr.Top = 0
            Ldescr.Left = 0

        
            Ltot.Top = 0
            ' With no fixed width, the total sits 5 px to the right of the caption.
            If ZLarghezza = 0 Then Ltot.Left = Ldescr.Width + 5

            ' Measuring the mask rather than the current text keeps the label width steady
            ' whatever value is shown. The 1000 px layout width keeps the measured text on one
            ' line for masks of this length.
            Ltot.Width = e.Graphics.MeasureString(_Maschera, Ltot.Font, 1000).Width
            Ltot.Height = Ldescr.Height + 3

            ' Sizes are assigned only when they differ, so a repaint with an unchanged layout does
            ' not resize the control.
            If Height <> Ltot.Height Then Height = Ltot.Height


            If ZLarghezza > 0 Then
                ' For example, with ZLarghezza 300 and a total 80 px wide, the total's Left
                ' becomes 220 and the caption stays at 0.
                Width = ZLarghezza
                Ltot.Left = Me.Width - Ltot.Width
            Else
                ' For example, a caption 50 px wide puts the total at 55, and a total 80 px wide
                ' makes the control 135 px wide.
                If Width <> Ltot.Left + Ltot.Width Then Width = Ltot.Left + Ltot.Width
            End If

        Catch ex As Exception
            MsgBox("McTotali 'Paint'" & vbCrLf & Err.Description)
        End Try
        ResumeLayout()
    End Sub





    Dim _Val As Decimal = 0
    Public Property Value() As Decimal
        Get
            Return _Val
        End Get
        Set(ByVal value As Decimal)
            Try
                _Val = value
                ' For example, 1234.5 with the default mask becomes "1,234.50", with separators
                ' that follow the current culture.
                Ltot.Text = Format(_Val, _Maschera)
            Catch ex As Exception
                MsgBox("McTotali 'Value set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property

    Private Sub McTotali_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    End Sub
End Class
