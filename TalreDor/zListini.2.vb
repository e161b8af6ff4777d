' Holds the form's shared state (new-document and new-row flags, database helpers and recordsets
' for two named tables), while the constructor builds the controls.
Imports BrariZa
Imports MdbSQL
Imports GeneralCls

Partial Public Class zListini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both flags start False, so no new document or row is pending when the form opens.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb

    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheX As New Recordset("TaRigheX")

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
