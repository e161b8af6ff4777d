' Windows form holding two flags, data helpers and recordsets named TaInte and TaRigheX; the
' constructor only runs InitializeComponent.
Partial Public Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    Private NuovoDoc As Boolean = False
    Private NuovaRiga As Boolean = False
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    Private TaInte As New MdbSQL.Recordset("TaInte")
    Private TaRigheX As New MdbSQL.Recordset("TaRigheX")

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
