Imports MdbSQL
Partial Public Class WinRibaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Instance field initializers run before the constructor body. These objects therefore already
    ''' exist when InitializeComponent runs and may raise events.
    ''' </summary>
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaArticoli As New Recordset("TaArticoli") 'x addebito bollo
    Dim TaRigheMov As New MdbSQL.Recordset("TaRigheMov") 'solo x verifica presenza bollo oppure No

    ''' <summary>
    ''' InitializeComponent must stay first. Until it runs, every control field is Nothing and no
    ''' Handles handler is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
