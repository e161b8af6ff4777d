''' <summary>
''' Dialog that stores the ID delivered by the Trovato event in the public IDx field and then closes
''' itself, so the caller can read IDx afterwards.
''' </summary>
Public Class RtGriglia
    Public IDx As Long
    <ComponentModel.Category(".Mc")> Public Property zTitolo() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
    Private _Titolo As String = ""

    Private Sub G1_Trovato_1(ByVal ID As Long) Handles G1.Trovato
        ' IDx stays at its default of 0 if the form closes any other way.
        IDx = ID
        Me.Close()
    End Sub

    Private Sub RtGriglia_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
