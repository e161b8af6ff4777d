' Draws a container with a rounded or nearly square border, plus an optional caption sitting on
' its top edge. Each appearance property stores its value and calls Refresh, so every change goes
' through one paint handler. That handler rebuilds the border shape with RoundedRectangle.Create,
' fills it, strokes it, then clears a gap in the top edge and writes the caption there.
' zColoreLabel is used for both the border and the caption text. In the designer, a frame with a
' zero border still shows a dash-dot-dot outline.
Imports System.ComponentModel

Public Class Frame

    Dim Ma As Integer = 8
    Dim Sp As Integer = 2
    Dim DiffAltFont As Integer = 2
#Region "Colore"

    <CategoryAttribute(".Mc")> Property zColore() As Color
        Get
            Return _Colore
        End Get
        Set(ByVal value As Color)
            _Colore = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Transparent by default, so the fill shows nothing until a colour is set.
    ''' </summary>
    Private _Colore As Color = Color.Transparent
    <CategoryAttribute(".Mc")> Property zColoreLabel() As Color
        Get
            Return _ColoreLabel
        End Get
        Set(ByVal value As Color)
            _ColoreLabel = value
            Me.Refresh()
        End Set
    End Property
    Private _ColoreLabel As Color = Color.Blue
#End Region
#Region "Caption"

    <CategoryAttribute(".Mc")> Property zCaption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing. VB's = "" comparison in the paint handler treats Nothing as an empty
    ''' string, so both mean no caption.
    ''' </summary>
    Private _Caption As String

#End Region
#Region "Spessore"
    <System.ComponentModel.Category(".Mc")> Property zSpessoreBordo() As Integer
        Get
            Return _SpessoreBordo
        End Get
        Set(ByVal value As Integer)
            ' Repaints only when the value really changes. A zero border hides fill and border at
            ' run time, but the designer still shows an outline.
            If _SpessoreBordo <> value Then
                _SpessoreBordo = value
                Me.Refresh()
            End If
        End Set
    End Property
    Private _SpessoreBordo As Integer = 1
#End Region

#Region "Sfumatura"
    <CategoryAttribute(".Mc")> Public Property zTred As Boolean
        Get
            Return _zTred
        End Get
        Set(ByVal value As Boolean)
            If _zTred <> value Then
                _zTred = value
                Me.Refresh()
            End If
        End Set
    End Property
    Dim _zTred As Boolean = False

#End Region

#Region "Stile"
    <CategoryAttribute(".Mc")> Property zStileBordo() As System.Drawing.Drawing2D.DashStyle
        Get
            Return _StileBordo
        End Get
        Set(ByVal value As System.Drawing.Drawing2D.DashStyle)
            If _StileBordo <> value Then
                _StileBordo = value
                Me.Refresh()
            End If
        End Set
    End Property
    Private _StileBordo As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
#End Region

#Region "FontLabel"
    <CategoryAttribute(".Mc")> Property zFontCaption() As Font
        Get
            ' The getter rebuilds a 9.75 pt font only when the field was set to Nothing, because
            ' the field otherwise starts at 10 pt.
            If _FontCaption Is Nothing Then
                _FontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
            End If
            Return _FontCaption
        End Get
        Set(ByVal value As Font)
            _FontCaption = value
            Me.Refresh()
        End Set
    End Property
    Private _FontCaption As Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
#End Region

    Sub New()

        InitializeComponent()
        ' Uses the control's name as the starting caption; a form's designer can replace it
        ' afterwards.
        zCaption = Me.Name

    End Sub

    ''' <summary>
    ''' Kept between paints so the previous path can be disposed before the next one is built.
    ''' </summary>
    Dim path As System.Drawing.Drawing2D.GraphicsPath
    Dim paintErrorShown As Boolean = False
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub McContenitore_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Dim grfx As Graphics = e.Graphics
            ' Reading zFontCaption here also restores the font if it was Nothing. The direct
            ' _FontCaption uses further down then always see a font.
            Dim N = grfx.MeasureString(zCaption, zFontCaption, 1000)
            Dim H = Me.Height
            Dim W = Me.Width
            Static cap As String = _Caption

            Dim TheNewSize As Integer = _SpessoreBordo
            ' With a zero border in the designer, the shape is laid out as for a 1-pixel border so
            ' the dotted outline fits inside the control.
            If _SpessoreBordo = 0 And Me.DesignMode = True Then
                TheNewSize = 1
            End If

            If path IsNot Nothing Then path.Dispose()
            If _Caption = "" Then
                H = Me.Height
                ' Half the pen width is inset on each side so a stroke centred on the path stays
                ' inside the control. For example, a 4-pixel border gives x = y = 2 and a width of
                ' Me.Width - 4.
                path = RoundedRectangle.Create(CInt(TheNewSize / 2), CInt(TheNewSize / 2), Me.Width - TheNewSize, Me.Height - TheNewSize, zTred)
            Else
                Dim y1 As Integer = Me.Height - (((N.Height - DiffAltFont) / 2))
                Dim y2 As Integer = (((N.Height - DiffAltFont) / 2))
                ' With a caption, the top edge drops by a third of the caption height so the
                ' border line passes behind the text. For example, a 15-pixel caption with a
                ' 2-pixel border puts the top at 1 + 5 = 6, and the height shrinks by the same 5.
                path = RoundedRectangle.Create(CInt(TheNewSize / 2), CInt(Int(TheNewSize / 2) + Int(N.Height / 3)), Me.Width - TheNewSize, CInt(Me.Height - TheNewSize - Int(N.Height / 3)), zTred)
            End If

            grfx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            ' At run time a zero border skips both the fill and the stroke.
            If _SpessoreBordo > 0 Or Me.DesignMode = True Then
                Dim fillBrush As New SolidBrush(zColore)
                grfx.FillPath(fillBrush, path)
                fillBrush.Dispose()
                Dim bordoPen As New Pen(zColoreLabel, _SpessoreBordo)
                bordoPen.DashStyle = _StileBordo
                If Me.DesignMode = True And _SpessoreBordo = 0 Then
                    bordoPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
                End If
                grfx.DrawPath(bordoPen, path)
                bordoPen.Dispose()
            End If

            If _Caption <> "" Then

                N = grfx.MeasureString(_Caption, _FontCaption, 10000)
                If _FontCaption.Bold = True Then
                    ' A bold caption's measured width is widened by 5 percent before the gap is
                    ' cut; for example, 80 becomes 84.
                    N.Width = N.Width + (N.Width * 5 / 100)
                End If
                Dim gapPen As New Pen(Me.BackColor, 30)
                ' A 30-pixel pen in the background colour, drawn along y = 0, paints the top 15
                ' pixels from x = 8 to the caption width plus 10. This erases the border line
                ' behind the caption before the text is drawn at (10, -3).
                grfx.DrawLine(gapPen, 8, 0, N.Width + 8 + 2, 0)
                gapPen.Dispose()
                Dim textBrush As New SolidBrush(_ColoreLabel)
                grfx.DrawString(_Caption, _FontCaption, textBrush, 10, -3)
                textBrush.Dispose()
            End If
            cap = _Caption
            ' A successful paint re-arms the error message, so the next failing paint shows it
            ' again.
            paintErrorShown = False
        Catch ex As Exception
            ' Errors appear in a message box, once for each run of paints that fail.
            If Not paintErrorShown Then
                paintErrorShown = True
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
End Class
