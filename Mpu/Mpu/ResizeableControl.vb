' ResizeableControl attaches to one control, draws a gold outline on it and lets the user resize
' it by dragging an edge with the left button. Apri or New attach the control through the
' WithEvents field, which hooks the mouse handlers, and Close detaches it. While no button is
' pressed, MouseMove picks the edge under the cursor from a 7-pixel band; once the button is held,
' it resizes toward that edge. After every move it enforces minimum sizes and restores the panel
' scroll position saved by Apri, so Apri must run before mouse moves arrive.
Namespace Mpu
Public Class ResizeableControl

    ''' <summary>
    ''' Assigning a control hooks the Handles methods below to it; setting Nothing in Close unhooks
    ''' them.
    ''' </summary>
    Private WithEvents mControl As Control

    Private mMouseDown As Boolean = False
    Private mEdge As EdgeEnum = EdgeEnum.None
    ''' <summary>
    ''' Width in pixels of the band along each edge where a drag resizes the control.
    ''' </summary>
    Private mWidth As Integer = 7
    Private mOutlineDrawn As Boolean = False

    ''' <summary>
    ''' True while no control is attached.
    ''' </summary>
    Public Chiuso As Boolean = True

    Public ReadOnly Property Controllo() As System.Windows.Forms.Control
        Get
            Controllo = mControl
        End Get

    End Property

    Public Sub Close()
        mControl.Cursor = Cursors.Default
        mControl = Nothing
        Chiuso = True
    End Sub
    Dim _PointV As Point
    Dim _Panel1 As Panel

    Public Sub Apri(ByVal Control As Control, ByVal Panel1 As Panel)
        _Panel1 = Panel1
        ' AutoScrollPosition reads back as negative offsets, which is why MouseMove negates Y when
        ' it restores the position.
        _PointV = Panel1.AutoScrollPosition
        mControl = Control
        Chiuso = False
        ' An outline drawn on a temporary Graphics is lost at the next repaint, so MouseMove draws
        ' it again.
        mControl.CreateGraphics.DrawRectangle(Pens.Gold, 0, 0, mControl.Width - 1, mControl.Height - 1)
    End Sub

    Public Sub New(ByVal Control As Control)
        If Control Is Nothing Then
            Chiuso = True
            Exit Sub
        End If
        mControl = Control
        Chiuso = False
        mControl.CreateGraphics.DrawRectangle(Pens.Gold, 0, 0, mControl.Width - 1, mControl.Height - 1)

    End Sub


    Private Sub mControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mMouseDown = True
        End If
    End Sub

    Private Sub mControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseUp
        mMouseDown = False
    End Sub

    Private Sub mControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mControl.MouseMove
        Dim ctrl As Control = CType(sender, Control)
        Dim g As System.Drawing.Graphics = ctrl.CreateGraphics

        Select Case mEdge
            Case EdgeEnum.None
                ' Erase the previous dimension outline
                If mOutlineDrawn Then
                    ctrl.Refresh()
                    mOutlineDrawn = False
                End If

            Case CType(7, EdgeEnum)
                mOutlineDrawn = True
        End Select

        ' Resizing happens only while the left button is held and an edge was chosen before the
        ' press; mEdge is not recomputed during the drag, so the edge stays fixed.
        If mMouseDown And (Not mEdge = EdgeEnum.None) Then
            ctrl.SuspendLayout()

            'Resize the control
            Select Case mEdge
                Case EdgeEnum.TopLeft
                    ctrl.SetBounds(ctrl.Left + e.X, ctrl.Top + e.Y, ctrl.Width, ctrl.Height)
                Case EdgeEnum.Left
                    ' e.X is relative to the control, so Left moves by e.X and Width shrinks by
                    ' the same amount, keeping the right edge in place. Example: with Left 100,
                    ' Width 50 and e.X of -10, the result is Left 90 and Width 60.
                    ctrl.SetBounds(ctrl.Left + e.X, ctrl.Top, ctrl.Width - e.X, ctrl.Height)
                Case EdgeEnum.Right
                    ' Width - (Width - e.X) equals e.X, so the right edge follows the cursor; e.X
                    ' of 80 gives Width 80.
                    ctrl.SetBounds(ctrl.Left, ctrl.Top, ctrl.Width - (ctrl.Width - e.X), ctrl.Height)
                Case EdgeEnum.Top
                    ' Same as Left, vertically: the bottom edge stays put.
                    ctrl.SetBounds(ctrl.Left, ctrl.Top + e.Y, ctrl.Width, ctrl.Height - e.Y)
                Case EdgeEnum.Bottom
                    ctrl.SetBounds(ctrl.Left, ctrl.Top, ctrl.Width, ctrl.Height - (ctrl.Height - e.Y))
            End Select
            ctrl.ResumeLayout()
        Else
            ' The edges are tested left, right, top, bottom, so corners resize horizontally. For
            ' Width 100, the right band is e.X > 92.
            If (e.X <= Me.mWidth = True) Then
                ctrl.Cursor = System.Windows.Forms.Cursors.VSplit
                mEdge = EdgeEnum.Left
            ElseIf (e.X > ctrl.Width - (Me.mWidth + 1) = True) Then
                ctrl.Cursor = System.Windows.Forms.Cursors.VSplit
                mEdge = EdgeEnum.Right
            ElseIf (e.Y <= Me.mWidth = True) Then
                ctrl.Cursor = System.Windows.Forms.Cursors.HSplit
                mEdge = EdgeEnum.Top
            ElseIf (e.Y > ctrl.Height - (Me.mWidth + 1) = True) Then
                ctrl.Cursor = System.Windows.Forms.Cursors.HSplit
                mEdge = EdgeEnum.Bottom
            Else
                ctrl.Cursor = System.Windows.Forms.Cursors.Default
                mEdge = EdgeEnum.None
            End If
        End If
        g.DrawRectangle(Pens.Gold, 0, 0, mControl.Width - 1, mControl.Height - 1)
        g.Dispose()
        ' The call is late-bound because repproperty is read only on TranspControl.
        With CType(ctrl, Object)
            Select Case (.GetType.Name)
                Case "TranspControl"
                    ' Lines are forced to height 5, other elements to at least 10, and every
                    ' control to at least 10 wide; this runs after every move.
                    If .repproperty.tipo = RepProp.Tipi.Linea Then
                        ctrl.Height = 5

                    Else
                        If ctrl.Height < 10 Then ctrl.Height = 10
                    End If
            End Select
            If ctrl.Width < 10 Then ctrl.Width = 10
        End With
        ' Brings back the vertical scroll saved in Apri, negated for the setter, and resets the
        ' horizontal scroll to 0, so the panel does not jump while the control is resized.
        _Panel1.AutoScrollPosition = New Point(0, _PointV.Y * -1)
    End Sub

    Private Sub mControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mControl.MouseLeave
        Dim ctrl As Control = CType(sender, Control)
        ' Clearing the edge stops a later press inside the control from resizing it, and Refresh
        ' erases the outline.
        mEdge = EdgeEnum.None
        ctrl.Refresh()

    End Sub

    Private Enum EdgeEnum
        None
        Right
        Left
        Top
        Bottom
        TopLeft
    End Enum

End Class
End Namespace
