Namespace McMsgBox
    ''' <summary>
    ''' Message box with one button per entry of Pulsanti, stacked under the text. Like FrmMsgBox, New
    ''' shows it modally and returns once it is closed; Bottone.Numero then holds the button pressed,
    ''' counting from 1 (0 if none was). The box is centred on M, moved by Xspost and Yspost.
    ''' </summary>
    Public Class FrmMcMsgBox
        Inherits System.Windows.Forms.Form
        Public ReadOnly Bottone As New Premuto
        Public Class Premuto
            Public Numero As Integer
        End Class

        Sub New(ByVal Caption As String, ByVal M As Form, ByVal Pulsanti() As String, ByVal Xspost As Integer, ByVal Yspost As Integer)
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = Color.FromArgb(255, 158, 0)
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.Manual
            Dim L As New System.Windows.Forms.Label
            L.Font = New Font("Microsoft Sans Serif", 9.75!)
            L.MaximumSize = New Size(600, 0)
            L.AutoSize = True
            L.Text = Caption
            L.Location = New Point(10, 10)
            Me.Controls.Add(L)
            Dim Y As Integer = L.Bottom + 10
            Dim Larg As Integer = L.Right + 10
            For I As Integer = 0 To Pulsanti.Length - 1
                Dim B As New Bottone
                B.Text = Pulsanti(I)
                B.Tag = I + 1
                B.AutoSize = True
                B.Location = New Point(10, Y)
                AddHandler B.Click, AddressOf Pulsante_Click
                Me.Controls.Add(B)
                Y = B.Bottom + 5
                Larg = Math.Max(Larg, B.Right + 10)
            Next
            Me.ClientSize = New Size(Larg, Y + 5)
            Dim Area As Rectangle = If(M Is Nothing, Screen.PrimaryScreen.WorkingArea, M.Bounds)
            Me.Location = New Point(Area.Left + (Area.Width - Me.Width) \ 2 + Xspost, Area.Top + (Area.Height - Me.Height) \ 2 + Yspost)
            Me.ShowDialog(M)
        End Sub

        Private Sub Pulsante_Click(ByVal sender As Object, ByVal e As EventArgs)
            Bottone.Numero = sender.Tag
            Me.Close()
        End Sub
    End Class
End Namespace
