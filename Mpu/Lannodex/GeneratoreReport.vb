' Draws a report field as a rectangle blended over its parent and paints its ID, value or mask
' text inside it. On every paint it resizes itself to fit its text and copies its position and
' size back into its RepProp record. Its right-click menu either acts on the control directly or
' raises Elimina and Ridimensiona for the container to handle. The designer class sets the drag
' flag during design-time drags, so OnPaint blends colors against the parent's back color. The
' constructor calls InizializzaMenu, so the menu exists before any click can show it.
Option Explicit On
Imports System.Drawing.Printing
Imports Lannodex.RepProp
Namespace Lannodex
<System.ComponentModel.Designer(GetType(TranspControlDesigner))> _
<System.ComponentModel.ToolboxItem(False)> <Serializable()> _
Public Class TranspControl
Inherits Control
    ''' <summary>
    ''' While True, OnPaint blends BackColor and FillColor with the parent's back color itself and
    ''' paints the result fully opaque. The designer class sets and clears it.
    ''' </summary>
    Public drag As Boolean = False
    Public enab As Boolean = False
    Private m_fillColor As Color = Color.White
    ''' <summary>
    ''' Stored unclamped; the Opacity getter limits it to 1..100 when read.
    ''' </summary>
    Private m_opacity As Integer = 100
    ''' <summary>
    ''' Recomputed on each paint and forced to 255 inside the drag branch.
    ''' </summary>
    Dim alpha As Integer
    ''' <summary>
    ''' When True, this control's height is not reported to a Righe parent's AltezzaMaxRiga.
    ''' </summary>
    Public SecondaRiga As Boolean = False
    Public Controlli_r As New Collection
    Private _St As New RepProp
    Event Elimina(ByVal Sender As Object)
    Event Ridimensiona(ByVal Sender As Object)

    ''' <summary>
    ''' Matches the upper-cased item text, so these cases must follow the labels added in
    ''' InizializzaMenu. Elimina and Ridimensiona only raise events and leave the work to their
    ''' handlers.
    ''' </summary>
    Private Sub CMenu_ItemClicked1(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMenu.ItemClicked
        Dim Pippo As String
        CMenu.Hide()
        Select Case e.ClickedItem.ToString.ToUpper
            Case "RIDIMENSIONA"
                RaiseEvent Ridimensiona(Me)
            Case "PORTA IN PRIMO PIANO"
                Me.BringToFront()
            Case "PORTA IN SECONDO PIANO"
                Me.SendToBack()
            Case "ELIMINA"
                RaiseEvent Elimina(Me)
            Case "SCALA IMMAGINE"
                If RepProperty.Tipo <> Tipi.Immagine Then Exit Sub
                If RepProperty._Im Is Nothing Then Exit Sub
                Pippo = ""
                ' Cancelling InputBox returns an empty string, which is not numeric, so the prompt
                ' simply reappears.
                Do While Not IsNumeric(Pippo)
                    Pippo = InputBox("% di riduzione", "Immagine", "100")
                Loop
                Dim Perc As Decimal = CDec(Pippo)
                ' Scales from the image's own size, not the current size: a 400x300 image at 50
                ' becomes 200x150.
                Me.Width = Convert.ToInt32((CDec(RepProperty._Im.Width) * Perc) / 100)
                Me.Height = Convert.ToInt32((CDec(RepProperty._Im.Height) * Perc) / 100)
                ' If either coordinate is negative, both are reset to 10.
                If Me.Top < 0 Or Me.Left < 0 Then
                    Me.Top = 10
                    Me.Left = 10
                End If
            Case "ALTEZZA 100%"
                ' Changes only the RepProp record, setting its height to the parent's height less
                ' 2; the control's bounds are not touched here.
                RepProperty.Top = 0
                RepProperty.Height = Parent.Height - 2
        End Select

    End Sub
    ''' <summary>
    ''' The setter swaps in the whole record; the new record's _Co is not set here.
    ''' </summary>
    Public Property RepProperty() As RepProp
        Get
            Return _St
        End Get
        Set(ByVal value As RepProp)
            _St = value
        End Set
    End Property
    Dim MouseDownX As Boolean = False
    Private Sub TranspControl_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Only the right button opens the menu, at the click point.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMenu.Show(Me, e.X, e.Y)
        End If

    End Sub
    Friend WithEvents CMenu As ContextMenuStrip
    ''' <summary>
    ''' When True, OnPaint adds a blue outline.
    ''' </summary>
    Public Selezionato As Boolean = False
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Item Name values are the keys CMenu_Opening uses, while ItemClicked matches the item text,
    ''' so both must stay in step with those handlers.
    ''' </summary>
    Public Sub InizializzaMenu()
        components = New System.ComponentModel.Container
        CMenu = New ContextMenuStrip(components)
        CMenu.Items.Add("Ridimensiona").Name = "Ridimensiona"
        CMenu.Items.Add("Porta in primo piano").Name = "Porta_in_primo_piano"
        CMenu.Items.Add("Porta in secondo piano").Name = "Porta_in_secondo_piano"
        CMenu.Items.Add("Elimina").Name = "Elimina"
        CMenu.Items.Add("Scala immagine").Name = "Scala_immagine"
        CMenu.Items.Add("Altezza 100%").Name = "Altezza_100"
        CMenu.Name = "CMenu"
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components owns CMenu, so disposing it also disposes the menu.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Public Sub New()
        MyBase.New()
        ' SupportsTransparentBackColor permits the Transparent BackColor below; Opaque skips
        ' background erasing, so OnPaint draws every layer.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.Opaque, True)
        BackColor = Color.Transparent
        ' Record defaults: the control's font, a five-character mask and auto-sizing on.
        RepProperty.fontX = Me.Font
        RepProperty.Maschera = "?????"
        RepProperty.DimensioneAutomatica = True
        RepProperty._Co = Me
        InizializzaMenu()
    End Sub

    Public Property FillColor() As Color 
        Get 
            Return m_fillColor 
        End Get 
        Set(ByVal value As Color) 
            ' Invalidates the parent's area under the control, with its children, so the blend is
            ' recomposited.
            m_fillColor = value 
            If Not (Me.Parent Is Nothing) Then 
                Me.Parent.Invalidate(Me.Bounds, True) 
            End If 
        End Set 
    End Property

    Public Property Opacity() As Integer
        Get
            ' Clamps and writes back, so a stored 150 reads as 100 and stays 100.
            If m_opacity > 100 Then m_opacity = 100
            If m_opacity < 1 Then m_opacity = 1
            Return m_opacity
        End Get
        Set(ByVal value As Integer)
            m_opacity = value
            If Not (Me.Parent Is Nothing) Then
                Me.Parent.Invalidate(Me.Bounds, True)
            End If
        End Set
    End Property

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim baseParams As CreateParams = MyBase.CreateParams
            ' Adds an extended-style bit to the parameters used when the window handle is created.
            baseParams.ExStyle = baseParams.ExStyle Or &H20
            Return baseParams
        End Get
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        ' Text falls back from ID to Valore to Maschera.
        Dim Testo As String = Me.RepProperty.ID
        If Testo = "" Then Testo = CStr(Me.RepProperty.Valore)
        If Testo = "" Then Testo = Me.RepProperty.Maschera
        ' Lines are always forced to a height of 5.
        If Me.RepProperty.Tipo = Tipi.Linea Then Me.Height = 5
        Dim Rett As New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
        ' Fits the mask, or the text when there is no mask, plus a trailing "." and twice the
        ' border, with a minimum of 25x15. Height is only checked when the width differs. For
        ' example, a measured width of 60 with border 2 gives width 64.
        If Me.RepProperty.DimensioneAutomatica Then
            Dim _S As New SizeF
            _S = Nothing
            Dim Testo2 As String
            If Me.RepProperty.Maschera <> "" Then
                Testo2 = Me.RepProperty.Maschera
            Else
                Testo2 = Testo
            End If
            Testo2 = Testo2 & "."
            _S = G.MeasureString(Testo2, Me.RepProperty.fontX)
            If _S.Width + CInt(RepProperty.Bordo) * 2 <> Me.Width Then
                If _S.Width + CInt(RepProperty.Bordo) * 2 > 25 Then
                    Me.Width = CInt(_S.Width + CInt(RepProperty.Bordo) * 2)
                Else
                    If Me.Width <> 25 Then Me.Width = 25
                End If
                If _S.Height + CInt(RepProperty.Bordo) * 2 <> Me.Height Then
                    If _S.Height + CInt(RepProperty.Bordo) * 2 > 15 Then
                        Me.Height = CInt(_S.Height + CInt(RepProperty.Bordo) * 2)
                    Else
                        If Me.Height <> 15 Then Me.Height = 15
                    End If
                End If
            End If
        End If


        Dim parentBackColor As Color = Parent.BackColor
        ' Maps the clamped opacity 1..100 to 2..255 with integer division. For example, 50 gives 127.
        alpha = (Opacity * 255) \ 100


        Dim bkColor As Color
        Dim fkColor As Color

        Dim br As Brush
        Dim brb As Brush
        If drag Then
            If Me.BackColor <> Color.Transparent Then
                ' For example, alpha 127, control red 255 and parent red 0 give 255*127\255 + 0 =
                ' 127.
                Dim r As Integer = Me.BackColor.R * alpha \ 255 + parentBackColor.R * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                Dim gc As Integer = Me.BackColor.G * alpha \ 255 + parentBackColor.G * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                Dim b As Integer = Me.BackColor.B * alpha \ 255 + parentBackColor.B * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                bkColor = Color.FromArgb(r, gc, b)
            Else
                bkColor = parentBackColor
            End If
            Dim rf As Integer
            Dim gf As Integer
            Dim bf As Integer
            If m_fillColor <> Color.Transparent Then
                rf = m_fillColor.R * alpha \ 255 + parentBackColor.R * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                gf = m_fillColor.G * alpha \ 255 + parentBackColor.G * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                bf = m_fillColor.B * alpha \ 255 + parentBackColor.B * (255 - alpha) \ 255 ' SOVRAPPOSIZIONE DEI DUE COLORI
                fkColor = Color.FromArgb(rf, gf, bf)
            Else
                fkColor = bkColor
            End If
            ' The blend is already mixed into the colors, so they are drawn opaque.
            alpha = 255
            br = New SolidBrush(Color.FromArgb(alpha, fkColor))
            brb = New SolidBrush(Color.FromArgb(alpha, bkColor))
        Else
            br = New SolidBrush(Color.FromArgb(alpha, m_fillColor))
            brb = New SolidBrush(Color.FromArgb(alpha, Me.BackColor))

        End If

        Dim Pen As Pen

        ' With no border, a 1-pixel black dotted outline (dash 1, gap 4) still shows the field's
        ' bounds.
        If CInt(RepProperty.Bordo) = 0 Then
            Pen = New Pen(Color.Black, 1)
            Pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Custom
            Pen.DashPattern = New Single() {1.0F, 4.0F}
        Else
            Pen = New Pen(RepProperty.BordoColore, CInt(RepProperty.Bordo))
        End If
        If Me.BackColor <> Color.Transparent Or drag Then
            G.FillRectangle(brb, Rett)

        End If
        If FillColor <> Color.Transparent Or drag Then
            G.FillRectangle(br, Rett)
        Else
            ' Without a back or fill color, a white brush with alpha 1 still covers the rectangle
            ' almost invisibly.
            Using WB As New SolidBrush(Color.FromArgb(1, Color.White))
                G.FillRectangle(WB, Rett)
            End Using
        End If
        G.DrawRectangle(Pen, Rett)
        If Selezionato Then G.DrawRectangle(Pens.Blue, Rett)
        Dim rettangolo As New Rectangle(Rett.X, Rett.Y, Rett.Width, Rett.Height)
        If Me.RepProperty.Maschera <> "" Then
            ' A mask starting with "#" right-aligns the text: X becomes the width minus the
            ' measured text width.
            If Mid(Me.RepProperty.Maschera, 1, 1) = "#" Then rettangolo.X = CInt(Rett.Width - G.MeasureString(Testo, Me.RepProperty.fontX).Width)
        End If

        Using TB As New SolidBrush(RepProperty.Colore)
            G.DrawString(Testo, RepProperty.fontX, TB, rettangolo)
        End Using

        Pen.Dispose()
        br.Dispose()
        brb.Dispose()
        ' A brown underline marks fields that have an ID; the red mark at the end marks those
        ' without.
        If Me.RepProperty.ID <> "" Then G.DrawLine(Pens.Brown, 1, Me.Height - 2, Me.Width - 2, Me.Height - 2)
        Dim parentRighe As Control = Me.Parent

        ' Writes the bounds back on every paint, so the record follows moves and resizes once the
        ' control repaints.
        RepProperty.left = Me.Left
        RepProperty.Top = Me.Top
        RepProperty.Width = Width
        RepProperty.Height = Height
        ' Late-bound access to the parent's AltezzaMaxRiga keeps the tallest first-row field; the
        ' type name is compared exactly here but case-insensitively in CMenu_Opening.
        If Not SecondaRiga And Parent.GetType.Name = "Righe" Then
            With CObj(Parent)
                If .AltezzaMaxRiga < Me.Height Then .AltezzaMaxRiga = Me.Height
            End With
        End If
        ' The image is drawn onto the parent's surface at this control's bounds, not onto the
        ' control's own Graphics.
        If RepProperty.Tipo = Tipi.Immagine And Not RepProperty._Im Is Nothing Then
            Dim BB1 As Graphics = Parent.CreateGraphics
            BB1.DrawImage(RepProperty._Im, New Rectangle(New Point(Me.Left, Me.Top), New Size(Me.Width, Me.Height)))
            BB1.Dispose()
        End If
        If Me.RepProperty.ID = "" Then G.DrawRectangle(Pens.Red, 1, 1, 3, 1)


    End Sub

    ''' <summary>
    ''' The parent must repaint the area beneath, because this control shows through to it.
    ''' </summary>
    Protected Overrides Sub OnBackColorChanged(ByVal e As System.EventArgs)
        If Not (Me.Parent Is Nothing) Then
            Me.Parent.Invalidate(Me.Bounds, True)
        End If
        MyBase.OnBackColorChanged(e)
    End Sub

    ''' <summary>
    ''' Repaints because the blend in OnPaint reads the parent's back color.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnParentBackColorChanged(e)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Altezza_100 is decided by the second If, which overrides the first block. It is enabled only
    ''' under a Righe parent (any case) when ID is empty.
    ''' </summary>
    Private Sub CMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMenu.Opening
        If Me.RepProperty.Tipo = RepProp.Tipi.Immagine Then
            Me.CMenu.Items("Scala_immagine").Enabled = True
            Me.CMenu.Items("Altezza_100").Enabled = False
        Else
            Me.CMenu.Items("Scala_immagine").Enabled = False
        End If
        If Me.Parent.GetType.Name.ToUpper = "RIGHE" And Me.RepProperty.ID = "" Then
            Me.CMenu.Items("Altezza_100").Enabled = True
        Else
            Me.CMenu.Items("Altezza_100").Enabled = False
        End If
    End Sub
End Class
Friend Class TranspControlDesigner
Inherits System.Windows.Forms.Design.ControlDesigner

    Dim myControl As TranspControl

    ''' <summary>
    ''' Drag mode starts on a design-time drag move and ends only when the mouse leaves.
    ''' </summary>
    Protected Overrides Sub OnMouseDragMove(ByVal x As Integer, ByVal y As Integer)
        myControl = CType(Me.Control, TranspControl)
        myControl.drag = True
        MyBase.OnMouseDragMove(x, y)
    End Sub

    Protected Overrides Sub OnMouseLeave()
        myControl = CType(Me.Control, TranspControl)
        myControl.drag = False
        MyBase.OnMouseLeave()
    End Sub


End Class
End Namespace
