' Part of a Windows form that keeps shared state: flags for a new document and new row, helper
' objects, and three recordsets, each built from a table name.
Imports MdbSQL
Imports GeneralCls
Imports Utility
Imports WindowsApplication1
Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False, NuovaRiga As Boolean = False
    Dim EN As Mengine = New Mengine
    Dim db As Mdb = New Mdb
    Dim Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls
    Dim TaInte As Recordset = New Recordset("TaInte")
    Dim TaRigheMov As Recordset = New Recordset("TaRigheMov")
    Dim TarighePag As Recordset = New Recordset("TaRighePag")
    Dim StoCaricandoRegPreImp As Boolean = False

    ''' <summary>
    ''' The field initializers above run before InitializeComponent builds the form's controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
