' Declares this form's shared state: two flags starting False, database helper objects, recordsets
' created for "TaInte" and "TaRigheMov", and an initially empty WhereRighe string.
Imports MdbSQL
Partial Public Class zCausaliArticoli
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim NuovaRigaMov As Boolean = False
    Dim TaRigheMov As New Recordset("TaRigheMov")
    Dim WhereRighe As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
