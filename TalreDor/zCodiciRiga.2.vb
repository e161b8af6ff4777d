Imports BrariZa
Imports MdbSQL

Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so these objects already exist when
    ''' InitializeComponent runs and control events may start firing.
    ''' </summary>
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim NuovaRigaList As Boolean = False
    ''' <summary>
    ''' Both recordsets use the same "TaRigaListino" name. Customer and supplier rows are told apart
    ''' only by which of the two instances the code uses.
    ''' </summary>
    Dim TaRigheListCli As New MdbSQL.Recordset("TaRigaListino")
    Dim TaRigheListFor As New MdbSQL.Recordset("TaRigaListino")
    Dim CFpListini As String = ""


    Dim NuovaRigaDb As Boolean = False
    Dim TaRigheDB As New MdbSQL.Recordset("TaRigheDB")

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls. Until it does, every
    ''' WithEvents field above is Nothing and no Handles handler is attached.
    ''' </summary>
    Public Sub New()

        ' Aggiunta chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

End Class
