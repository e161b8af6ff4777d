' Defines a control that draws an optional grid, fills and borders itself, and marks a bottom
' margin each time it paints. Grid settings are read late-bound from its parent. After painting,
' it copies its bounds into a RepProp, and a RepProp built with the control pushes Width and
' Height changes back to it. A right-click menu raises Ridimensiona or Elimina for whoever handles
' those events. RigheDesigner sets and clears the drag flag at design time, which switches
' painting to opaque fills in the parent's colour.
Namespace Mpu
Public Class Righe

    Public Event Ridimensiona(ByVal Sender As Object)
    Public Event Elimina(ByVal Sender As Object)
    Public AltezzaMaxRiga As Single
    Public Selezionato As Boolean = False
    Public drag As Boolean = False

    ''' <summary>
    ''' The instance is created linked to this control, so size changes made through it resize the
    ''' control. A RepProp assigned through the setter without a linked control only stores values.
    ''' </summary>
    Private _St As New RepProp(Me)
    Public Property RepProperty() As RepProp
        Get
            Return _St
        End Get
        Set(ByVal value As RepProp)
            _St = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the context menu at the click point, in this control's coordinates; other buttons do
    ''' nothing here.
    ''' </summary>
    Private Sub Righe_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMenu.Show(Me, e.X, e.Y)
        End If
    End Sub
    Private Sub Righe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim G As Graphics = e.Graphics
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim ParentColore As Color = Me.Parent.BackColor

        Dim i As Integer = 0

        Dim a As Integer
        Dim ControlColore As Color = Drawing.Color.White
        ' The parent is used late-bound as Object, so at run time it must expose VisGriglia and
        ' RepProperty.Griglia, and Me.Parent must be set whenever the control paints.
        Dim Padre As Object = Me.Parent

        Dim MyPen As Pen
        If Padre.VisGriglia Then
            Dim GrigliaX As Integer
            ' Each line is drawn after adding the spacing, so the first line is one spacing in
            ' from the edge. For example, spacing 10 and height 25 draws lines at 10, 20 and 30,
            ' the last one outside the control.
            While GrigliaX < Me.Height
                GrigliaX += Padre.RepProperty.Griglia
                G.DrawLine(Pens.LightGray, 0, GrigliaX, Me.Width, GrigliaX)
            End While
            GrigliaX = 0
            While GrigliaX < Me.Width
                GrigliaX += Padre.RepProperty.Griglia
                G.DrawLine(Pens.LightGray, GrigliaX, 0, GrigliaX, Me.Height)
            End While
        End If

        Dim BackBrush, MyBrush As Brush
        ' With i at 0, a is 0, so in the non-drag branch both brushes have alpha 0 and the fills
        ' leave the grid visible.
        a = i * 255 \ 100
        If drag Then
            Dim MixControlColore As Color
            Dim MixBackColore As Color
            If Me.BackColor <> Color.Transparent Then
                ' Blends the control colour with the parent colour, weighted by a. With a = 0 each
                ' channel equals the parent's: for a parent R of 200, the result is 0 +
                ' 200*255\255 = 200.
                Dim _R As Integer = (Me.BackColor.R * a \ 255) + ParentColore.R * (255 - a) \ 255
                Dim _G As Integer = (Me.BackColor.G * a \ 255) + ParentColore.G * (255 - a) \ 255
                Dim _B As Integer = (Me.BackColor.B * a \ 255) + ParentColore.B * (255 - a) \ 255
                MixBackColore = Drawing.Color.FromArgb(_R, _G, _B)
            Else
                MixBackColore = ParentColore
            End If
            If ControlColore <> Color.Transparent Then
                Dim _R As Integer = (ControlColore.R * a \ 255) + ParentColore.R * (255 - a) \ 255
                Dim _G As Integer = (ControlColore.G * a \ 255) + ParentColore.G * (255 - a) \ 255
                Dim _B As Integer = (ControlColore.B * a \ 255) + ParentColore.B * (255 - a) \ 255
                MixControlColore = Drawing.Color.FromArgb(_R, _G, _B)
            Else
                MixControlColore = MixBackColore
            End If
            ' Forces full opacity, so during a drag both fills paint the parent's colour solid and
            ' cover the grid drawn above.
            a = 255
            MyBrush = New SolidBrush(Color.FromArgb(a, MixControlColore))
            BackBrush = New SolidBrush(Color.FromArgb(a, MixBackColore))
        Else
            Dim BackColore As Color = ControlColore
            MyBrush = New SolidBrush(Color.FromArgb(a, BackColore))
            BackBrush = New SolidBrush(Color.FromArgb(a, Me.BackColor))
        End If


        MyPen = New Pen(Me.ForeColor, 2)


        If Me.BackColor <> Color.Transparent Or drag Then
            G.FillRectangle(BackBrush, r)
        End If
        If ControlColore <> Color.Transparent Or drag Then
            G.FillRectangle(MyBrush, r)
        Else
            Using WB As New SolidBrush(Color.FromArgb(1, Color.White))
                G.FillRectangle(WB, r)
            End Using
        End If

        ' The border uses ForeColor, 2 pixels wide, and is drawn after the fills so they cannot
        ' hide it.
        G.DrawRectangle(MyPen, r)

        MyPen.Dispose()
        MyBrush.Dispose()
        BackBrush.Dispose()

        ' The selection outline is drawn over the ForeColor border.
        If Selezionato Then G.DrawRectangle(Pens.Blue, r)

        ' Draws a light blue guide MargineInferiore pixels above the bottom edge; with the default
        ' of 0 it lies on the bottom edge.
        G.DrawLine(Pens.LightBlue, New PointF(0, Me.Height - RepProperty.MargineInferiore), New PointF(Me.Width, Me.Height - RepProperty.MargineInferiore))

        ' Copies the current bounds into RepProperty on every paint. The Width and Height values
        ' already equal the control's size, so the write-back in those setters leaves the control
        ' unchanged.
        RepProperty.Left = Me.Left
        RepProperty.Top = Me.Top
        RepProperty.Width = Me.Width
        RepProperty.Height = Me.Height
    End Sub

    Friend WithEvents CMenu As ContextMenuStrip
    Sub InizializzaMenu()
        ' Creating the menu with a container makes the menu dispose together with that container.
        components = New System.ComponentModel.Container
        CMenu = New System.Windows.Forms.ContextMenuStrip(components)
        CMenu.Items.Add("Ridimensiona")
        CMenu.Items.Add("Elimina")
        CMenu.Name = "CMenu"
    End Sub


    Public Sub New()
        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        InizializzaMenu()
        ' Aggiungere le eventuali istruzioni successive a InitializeComponent().
    End Sub
    Private Sub CMenu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMenu.ItemClicked
        ' ToolStripItem.ToString returns the item text, upper-cased here so the match ignores
        ' case. The cases must match the texts added in InizializzaMenu.
        Select Case e.ClickedItem.ToString.ToUpper
            Case "RIDIMENSIONA"
                RaiseEvent Ridimensiona(Me)
            Case "ELIMINA"
                RaiseEvent Elimina(Me)
        End Select
    End Sub

    Public Class RepProp
        Private Righe As Righe
        Public Sub New(ByVal Ri As Righe)
            MyBase.New()
            Me.Righe = Ri
        End Sub
        ''' <summary>
        ''' An unlinked instance: changes to Width and Height are only stored.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Righe = Nothing
        End Sub
        Private _Height As Decimal
        Public Property Height() As Decimal
            Get
                Return _Height
            End Get
            Set(ByVal value As Decimal)
                ' Pushes to the control only when the value changes. The Decimal is converted to
                ' Integer for the control, rounding to nearest with ties to even, so 10.5 becomes
                ' 10.
                If _Height <> value Then
                    _Height = value
                    If Not Righe Is Nothing Then
                        Righe.Height = _Height
                    End If
                End If
            End Set
        End Property
        Private _Width As Decimal
        Public Property Width() As Decimal
            Get
                Return _Width
            End Get
            Set(ByVal value As Decimal)
                If _Width <> value Then
                    _Width = value
                    If Not Righe Is Nothing Then
                        Righe.Width = _Width
                    End If
                End If
            End Set
        End Property
        Private _Left As Integer
        ''' <summary>
        ''' Left and Top are only stored; unlike Width and Height, setting them never moves the
        ''' control.
        ''' </summary>
        Public Property Left() As Integer
            Get
                Return _Left
            End Get
            Set(ByVal value As Integer)
                _Left = value
            End Set
        End Property
        Private _Top As Integer
        Public Property Top() As Integer
            Get
                Return _Top
            End Get
            Set(ByVal value As Integer)
                _Top = value
            End Set
        End Property
        Private _MargineSuperiore As Integer
        Public Property MargineSuperiore() As Integer
            Get
                Return _MargineSuperiore
            End Get
            Set(ByVal value As Integer)
                _MargineSuperiore = value
            End Set
        End Property
        Private _MargineInferiore As Integer = 0
        Public Property MargineInferiore() As Integer
            Get
                Return _MargineInferiore
            End Get
            Set(ByVal value As Integer)
                _MargineInferiore = value
            End Set
        End Property
        Private _Interlinea As Decimal = 3
        Public Property Interlinea() As Decimal
            Get
                Return _Interlinea
            End Get
            Set(ByVal value As Decimal)
                _Interlinea = value
            End Set
        End Property

    End Class
End Class

''' <summary>
''' A design-time designer that sets Righe.drag while the control is dragged and clears it when the
''' mouse leaves, which changes how Righe paints.
''' </summary>
Friend Class RigheDesigner
    Inherits System.Windows.Forms.Design.ControlDesigner
    Dim myControl As Righe


    Protected Overrides Sub OnMouseDragMove(ByVal x As Integer, ByVal y As Integer)
        ' Control is converted to Righe, so this designer must be attached to a Righe.
        myControl = Control
        myControl.drag = True
        MyBase.OnMouseDragMove(x, y)
    End Sub

    Protected Overrides Sub OnMouseLeave()
        myControl = Control
        myControl.drag = False
        MyBase.OnMouseLeave()
    End Sub

End Class
End Namespace
