' A design-time sheet control that previews a page whose size is given in millimetres. A RepProp
' object holds the page Width and Height, the grid step and the margin. Changing Width or Height,
' or toggling VisGriglia, refreshes the owning sheet. Paint draws the margin frame and the
' optional grid, then resizes the control to the page size in pixels using the screen DPI. That
' resize triggers another paint, which then finds the size already matching.
Imports System.ComponentModel
Imports System.Drawing.Printing
Namespace Mpu
<Designer("System.Windows.Forms.Design.ParentControlDesigner,System.Design", GetType(System.ComponentModel.Design.IDesigner))><ToolboxItem(False)> _
Public Partial Class Foglio
    Private _VisGriglia As Boolean
    ''' <summary>
    ''' Created with Me as owner, so setting its Height or Width repaints this sheet.
    ''' </summary>
    Private _St As RepProp = New RepProp(Me)
    Public Sub New()
        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

    End Sub
    Public Property VisGriglia() As Boolean
        Get
            Return _VisGriglia
        End Get
        Set(ByVal Value As Boolean)
            _VisGriglia = Value
            Me.Refresh()
        End Set
    End Property


    Public Property RepProperty() As RepProp
        Get
            Return _st
        End Get
        Set(ByVal Value As RepProp)
            ' A RepProp made with the parameterless constructor has no owner, so its Height and
            ' Width setters will not refresh this control.
            _st = Value

        End Set
    End Property

    Private Sub Foglio_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim Posizione As Integer

        ' Until both dimensions are set, nothing is drawn and the control is not resized.
        If RepProperty.Width = 0 Or RepProperty.Height = 0 Then
            Exit Sub
        End If

        Dim G As Graphics = e.Graphics

        ' The frame is inset by Margine on every side; with Width 800 and Margine 15 it spans x 15
        ' to 785.
        G.DrawRectangle(Pens.DarkBlue, RepProperty.Margine, RepProperty.Margine, Me.Width - RepProperty.Margine - RepProperty.Margine, Me.Height - RepProperty.Margine - RepProperty.Margine)

        If VisGriglia Then
            ' Posizione starts at 0 and is increased before each line, so lines fall at Griglia,
            ' 2×Griglia and so on; with Griglia 8 and Height 20 they are at 8, 16 and 24.
            While Posizione < Me.Height
                Posizione = Posizione + RepProperty.Griglia
                G.DrawLine(Pens.LightGray, 0, Posizione, Me.Width, Posizione)
            End While
            Posizione = 0
            While Posizione < Me.Width
                Posizione = Posizione + RepProperty.Griglia
                G.DrawLine(Pens.LightGray, Posizione, 0, Posizione, Me.Height)

            End While
        End If

        Dim X1 As Single  ' riga ciclo

        Dim Y2 As Single


        ' Millimetres are divided by 25.4 to get inches, then multiplied by DPI; 210 mm at 96 DPI
        ' gives about 793.7, which Int truncates to 793.
        X1 = Convert.ToSingle(RepProperty.Width) / 25.4F * G.DpiX
        ' posizione benche valori espressi in mm
        Y2 = Convert.ToSingle(RepProperty.Height) / 25.4F * G.DpiY

        ' Assigned only when different, so the repaint caused by the resize does not resize again.
        If Me.Width <> Int(X1) Then
            Me.Width = Int(X1)
        End If
        If Me.Height <> Int(Y2) Then
            Me.Height = Int(Y2)
        End If

    End Sub

    Public Class RepProp
        Private Foglio As Foglio
        ''' <summary>
        ''' Page dimensions in millimetres; 0 means the size is not set.
        ''' </summary>
        Private _Height As Decimal
        Private _Width As Decimal
        Private _Griglia As Integer = 8
        Private _Margine As Integer = 15
        Public Sub New(ByVal Fo As Foglio)

            Foglio = Fo
        End Sub

        Public Sub New()

            Foglio = Nothing

        End Sub



        Public Property Height() As Decimal
            Get
                Return _Height
            End Get
            Set(ByVal Value As Decimal)
                _Height = Value
                If Foglio IsNot Nothing Then
                    Foglio.Refresh()
                End If
            End Set
        End Property

        Public Property Width() As Decimal
            Get
                Return _Width
            End Get
            Set(ByVal Value As Decimal)

                _Width = Value
                If Foglio IsNot Nothing Then
                    Foglio.Refresh()
                End If
            End Set
        End Property
        Public Property Griglia() As Integer
            Get
                Return _Griglia
            End Get
            Set(ByVal Value As Integer)
                ' Clamped to 1..50. The lower bound also ensures the grid loops in Paint always
                ' advance and end.
                If Value < 1 Then
                    Value = 1
                End If
                If Value > 50 Then
                    Value = 50
                End If
                _Griglia = Value
            End Set
        End Property

        Public Property Margine() As Integer
            Get
                Return _Margine
            End Get
            Set(ByVal Value As Integer)
                ' Clamped to 1..150; for example, 0 becomes 1 and 200 becomes 150.
                If Value < 1 Then
                    Value = 1
                End If
                If Value > 150 Then
                    Value = 150
                End If
                _Margine = Value
            End Set
        End Property

    End Class

End Class
End Namespace
