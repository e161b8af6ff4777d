''' <summary>
''' Finestra "Attendere..." che GeneralCls.Attendere apre su un thread a parte mentre dura
''' un'elaborazione.
''' </summary>
Public Class FrmAttendere
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label

    Public Sub New()
        Label1 = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                 .Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold),
                                 .Text = "Attendere..."}
        Controls.Add(Label1)
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        TopMost = True
        Size = New Size(260, 70)
    End Sub
End Class
