' Designer-initialized control that paints only through its base class and stores a position and
' an on-grid flag.
Partial Public Class iDatiX

    Public Sub New()

        MyBase.New()
        InitializeComponent()

    End Sub

    Private _XPosizione As String
    Private _XSuGriglia As Boolean
    ''' <summary>
    ''' The position is kept in a String field, so each get and set converts between Integer and its
    ''' text form.
    ''' </summary>
    Public Property XPosizione() As Integer
        Get
            Return _XPosizione
        End Get
        Set(ByVal Value As Integer)
            _XPosizione = Value
        End Set
    End Property
    Public Property XSuGriglia() As Boolean
        Get
            Return _XSuGriglia
        End Get
        Set(ByVal Value As Boolean)
            _XSuGriglia = Value
        End Set
    End Property


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

End Class
