''' <summary>
''' Form whose OK button only closes it, returning no value.
''' </summary>
Public Class RtProperties
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Me.Close()
    End Sub
End Class
