' Holds state shared by this partial form's code: new-document and new-row flags, recordset
' fields, and a constructor that only builds the designer controls.
Imports BrariZa.McDec

Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Private TaRigheMov As New MdbSQL.Recordset("TaRigheMov")
    Dim OperazAutomInCorso As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so that the form's controls exist before any other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
