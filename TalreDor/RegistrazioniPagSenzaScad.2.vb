' Holds the form's state shared by its other partial parts: flags for new documents and rows,
' data-access objects, and three recordsets on named tables.
Imports MdbSQL
Imports BrariZa
Imports GeneralCls

Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False
    Dim NuovaRigaPagamento As Boolean = False

    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    Dim TaRighePag As New Recordset("TaRighePag")

    Dim NoTrovato As Boolean = True
    Dim NonFareTrovatoNelFormLoad As Boolean = True

    ''' <summary>
    ''' Relies on Ge being declared above, because field initializers run in declaration order
    ''' before the constructor body.
    ''' </summary>
    Dim DtInizioRegimeDiCassa As Date = Ge.Dt010180()

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
