' A transparent user control whose inner panel P1 covers its surface: P1's mouse events and back
' color are passed through to the control itself, so handlers attached to the control see clicks
' on P1 as its own. Its context menu CMenu raises Ridimensiona, with the control as sender, when
' the item reading Ridimensiona is clicked. A RepProp instance, reached through RepProperty,
' carries a length and an X/Y pair alongside the control.
Imports System.ComponentModel
Namespace Mpu
<ToolboxItem(False)> Partial Public Class CtlStringa
    Public Class RepProp
        Private _Lun As Integer
        Public Property Lun() As Integer
            Get
                Return _Lun
            End Get
            Set(ByVal value As Integer)
                _Lun = value
            End Set
        End Property
        Private _X As Integer
        Public Property X() As Integer
            Get
                Return _X
            End Get
            Set(ByVal value As Integer)
                _X = value
            End Set
        End Property
        Private _Y As Integer
        Public Property Y() As Integer
            Get
                Return _Y
            End Get
            Set(ByVal value As Integer)
                _Y = value
            End Set
        End Property
        Public Sub New()
        End Sub
    End Class
    ''' <summary>
    ''' Each control starts with its own RepProp rather than Nothing; the setter swaps in the
    ''' caller's instance by reference.
    ''' </summary>
    Private _St As New RepProp
    Public Property RepProperty() As CtlStringa.RepProp
        Get
            Return _St
        End Get
        Set(ByVal value As CtlStringa.RepProp)
            _St = value
        End Set
    End Property
    ''' <summary>
    ''' The color is kept on P1 because the control never paints its own background.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            Return P1.BackColor
        End Get
        Set(value As Color)
            P1.BackColor = value
        End Set
    End Property
    ''' <summary>
    ''' Re-raising through OnMouseClick and the other On methods fires the control's own mouse
    ''' events with P1's arguments, so positions in e are in P1's client coordinates; without these
    ''' handlers, mouse input on P1 would never reach code attached to the control.
    ''' </summary>
    Private Sub P1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseClick
        Me.OnMouseClick(e)
    End Sub
    Private Sub P1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseDoubleClick
        Me.OnMouseDoubleClick(e)
    End Sub
    Private Sub P1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseDown
        OnMouseDown(e)
    End Sub
    Private Sub P1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseMove
        Me.OnMouseMove(e)
    End Sub
    Private Sub P1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles P1.MouseUp
        Me.OnMouseUp(e)
    End Sub
    Public Event Sposta(ByVal Sender As Object)
    Public Event Ridimensiona(ByVal Sender As Object)
    Private Sub CMenu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMenu.ItemClicked
        ' The text is uppercased so the match ignores case, and a menu item shown as Ridimensiona
        ' matches; any other item does nothing.
        Dim l As String = e.ClickedItem.ToString.ToUpper
        Select Case l
            Case "RIDIMENSIONA"
                RaiseEvent Ridimensiona(Me)
        End Select
    End Sub
    Private Sub CtlStringa_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H20 is the Win32 WS_EX_TRANSPARENT extended style, which lets windows underneath
            ' show through.
            cp.ExStyle = cp.ExStyle Or &H20
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Left empty so no background is drawn, keeping the control transparent.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub P1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles P1.Paint
    End Sub
End Class
End Namespace
