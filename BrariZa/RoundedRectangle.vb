''' <summary>
''' Builds closed GraphicsPath outlines of rectangles with a chosen set of rounded corners. Every
''' overload ends in the six-argument version. That version walks the outline clockwise from the
''' top-left corner: each corner flagged in RectangleCorners gets a quarter-circle arc, the others
''' get two straight segments meeting at a square corner, and straight edges join them. The class is
''' MustInherit with only shared members, so callers use it without creating an instance, and each
''' call returns a new path.
''' </summary>
<System.Diagnostics.DebuggerNonUserCode()> _
Public MustInherit Class RoundedRectangle

    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, _
                                   ByVal width As Integer, ByVal height As Integer, _
                                   ByVal radius As Integer, ByVal corners As RectangleCorners) _
                                   As Drawing2D.GraphicsPath
        ' GDI+ measures angles clockwise from the positive x-axis, so each quarter arc starts
        ' where the previous edge ends.
        Const TopLeftAngle As Single = 180.0F
        Const TopRightAngle As Single = 270.0F
        Const BottomRightAngle As Single = 0.0F
        Const BottomLeftAngle As Single = 90.0F
        Const QuarterCircle As Single = 90.0F
        Try
            Dim xw As Integer = x + width
            Dim yh As Integer = y + height
            Dim xwr As Integer = xw - radius
            Dim yhr As Integer = yh - radius
            Dim xr As Integer = x + radius
            Dim yr As Integer = y + radius
            ' Each arc is drawn in a square whose side is twice the radius. For example, with x =
            ' 0, y = 0, width 100, height 50 and radius 5, the top edge runs from (5, 0) to (95,
            ' 0), and the top-right arc box is 10 by 10 at (90, 0).
            Dim rd As Integer = radius * 2
            Dim xwrd As Integer = xw - rd
            Dim yhrd As Integer = yh - rd

            Dim path As New Drawing2D.GraphicsPath
            path.StartFigure()

            ' A corner is rounded only when its bit is set in corners: All (15) rounds all four,
            ' and None (0) gives a plain rectangle.
            If (RectangleCorners.TopLeft And corners) = RectangleCorners.TopLeft Then
                path.AddArc(x, y, rd, rd, TopLeftAngle, QuarterCircle)
            Else
                ' A square corner is drawn as two lines through the exact corner point, so the
                ' outline stays continuous with the edges on either side.
                path.AddLine(x, yr, x, y)
                path.AddLine(x, y, xr, y)
            End If

            path.AddLine(xr, y, xwr, y)

            If (RectangleCorners.TopRight And corners) = RectangleCorners.TopRight Then
                path.AddArc(xwrd, y, rd, rd, TopRightAngle, QuarterCircle)
            Else
                path.AddLine(xwr, y, xw, y)
                path.AddLine(xw, y, xw, yr)
            End If

            path.AddLine(xw, yr, xw, yhr)

            If (RectangleCorners.BottomRight And corners) = RectangleCorners.BottomRight Then
                path.AddArc(xwrd, yhrd, rd, rd, BottomRightAngle, QuarterCircle)
            Else
                path.AddLine(xw, yhr, xw, yh)
                path.AddLine(xw, yh, xwr, yh)
            End If

            path.AddLine(xwr, yh, xr, yh)

            If (RectangleCorners.BottomLeft And corners) = RectangleCorners.BottomLeft Then
                path.AddArc(x, yhrd, rd, rd, BottomLeftAngle, QuarterCircle)
            Else
                path.AddLine(xr, yh, x, yh)
                path.AddLine(x, yh, x, yhr)
            End If

            path.AddLine(x, yhr, x, yr)

            ' CloseFigure joins the final left-edge segment back to the start, so the shape fills
            ' as one figure.
            path.CloseFigure()
            Return path
        Catch ex As Exception
            ' After the message the function gives an empty path, so callers can still draw or fill it.
            MsgBox("Frame 'Create'" & vbNewLine & Err.Description)
            Return New Drawing2D.GraphicsPath
        End Try

    End Function

    Public Shared Function Create(ByVal rect As Rectangle, ByVal radius As Integer, ByVal c As RectangleCorners) As Drawing2D.GraphicsPath

        Return Create(rect.X, rect.Y, rect.Width, rect.Height, radius, c)

    End Function

    Public Shared Function Create(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal radius As Integer) As Drawing2D.GraphicsPath

        ' Without an explicit corner set, all four corners are rounded.
        Return Create(x, y, width, height, radius, RectangleCorners.All)

    End Function

    Public Shared Function Create(ByVal rect As Rectangle, ByVal radius As Integer) As Drawing2D.GraphicsPath

        Return Create(rect.X, rect.Y, rect.Width, rect.Height, radius)

    End Function

    ''' <summary>
    ''' zTred picks radius 5 for rounded corners, or 1 for nearly square ones. Callers pass halved pen
    ''' widths, so the coordinates are rounded here.
    ''' </summary>
    Public Shared Function Create(ByVal x As Double, ByVal y As Double, ByVal width As Double, ByVal height As Double, ByVal zTred As Boolean) As Drawing2D.GraphicsPath
        If zTred = True Then
            Return Create(CInt(x), CInt(y), CInt(width), CInt(height), 5)
        Else
            Return Create(CInt(x), CInt(y), CInt(width), CInt(height), 1)
        End If

    End Function

    Public Shared Function Create(ByVal rect As Rectangle, ByVal zTred As Boolean) As Drawing2D.GraphicsPath

        Return Create(rect.X, rect.Y, rect.Width, rect.Height, zTred)

    End Function
    Public Enum RectangleCorners
        None = 0
        TopLeft = 1
        TopRight = 2
        BottomLeft = 4
        BottomRight = 8
        ''' <summary>
        ''' Combines the four flags into the value 15.
        ''' </summary>
        All = TopLeft Or TopRight Or BottomLeft Or BottomRight
    End Enum
End Class
