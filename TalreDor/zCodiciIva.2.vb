' Part of a Windows form that creates its helper objects and a recordset, then initializes its
' controls.
Imports BrariZa
Imports MdbSQL
Imports GeneralCls

Partial Public Class zCodiciIva
    Inherits System.Windows.Forms.Form

    Private NuovoDoc As Boolean = False

    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Dim TaInte As New Recordset("TaInte")

    ''' <summary>
    ''' Field initializers above run first, so these objects already exist when InitializeComponent
    ''' runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
