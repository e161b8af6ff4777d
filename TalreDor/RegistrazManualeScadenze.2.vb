' Windows form part that keeps shared database helpers, three recordsets created with table names,
' and new-record flags, with a constructor that builds the designer controls.
Partial Public Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False, NuovaRiga As Boolean = False, NuovaRigaScad As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim TaRigheMov As New MdbSQL.Recordset("TaRigheMov")
    Dim TaRigheScad As New MdbSQL.Recordset("TaRigheScad")
    ''' <summary>
    ''' Starts True, while the three flags above start False.
    ''' </summary>
    Dim NonFareTrovatoNelFormLoad As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
