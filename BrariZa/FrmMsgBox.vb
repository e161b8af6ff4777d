''' <summary>
''' Shows a caption in a modal orange box centred on the primary screen, closed by Button1. The
''' constructor fills the label and calls ShowDialog itself, so New returns only after the user
''' closes the box. Each paint re-centres the form and rebuilds its Region. The Region is clipped to
''' rounded corners of diameter intval, or to an ellipse when cirOrec is non-zero.
''' </summary>
Public Class FrmMsgBox
    Dim Mm As Form
    Private Sub Label1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.SizeChanged
        ' Keeps the button 10 pixels to the right of the label and makes the form wide enough to
        ' leave 10 pixels after the button.
        Button1.Left = Label1.Width + 10
        Me.Width = Label1.Width + Button1.Width + 20
    End Sub
    Sub New(ByVal Caption As String, ByVal M As Form)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Label1.Text = Caption
        Mm = M
        Me.ShowDialog(M)
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Dim intval = 30
    Private Sub FrmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Dim intval2 As Integer
    Dim cirOrec As Integer
    Private Sub FrmMsgBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Me.Top = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
        Me.Left = Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
        Dim path As New Drawing2D.GraphicsPath
        If cirOrec = 0 Then
            If intval = 0 Then
                intval = 200
            End If
            Dim _intval As Integer = intval
            ' The corner diameter is rounded down to a multiple of 10, so 35 becomes 30; a zero
            ' intval is first replaced by 200.
            If _intval Mod 10 <> 0 Then
                _intval = _intval - (_intval Mod 10)
            End If


            'Crea Il Bordo 

            Dim BB As New System.Drawing.Rectangle(0, Me.Height - _intval, _intval, _intval)
            Dim cc As New Rectangle(Me.Width - _intval + 1, Me.Height - _intval, _intval, _intval)
            path.AddArc(0, 0, _intval, _intval, 180.0F, 90.0F)
            path.AddArc(Me.Width - _intval + 1, 0, _intval, _intval, 270.0F, 90.0F)
            path.AddRectangle(New Rectangle(0, _intval / 2, Me.Width, Me.Height - _intval))
            path.AddArc(BB, -270.0F, 90.0F)
            path.AddArc(cc, 360.0F, 90.0F)


            Me.BackColor = Color.FromArgb(255, 158, 0)
        Else
            If intval = 0 Then
                intval = Me.Width
            End If
            If intval2 = 0 Then
                intval2 = Me.Height
            End If
            path.AddEllipse(New Rectangle(0, 0, intval, intval2))
            Me.BackColor = Color.FromArgb(255, 158, 0)
        End If

        Dim oldRegion As Region = Me.Region
        Me.Region = New Region(path)
        path.Dispose()
        ' The old region is disposed only after the new one has been assigned, so the form never
        ' holds a disposed region.
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
    End Sub
End Class
