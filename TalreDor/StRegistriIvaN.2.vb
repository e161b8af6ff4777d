' Declares this form's data-access fields, each created when the form is constructed, and a
' constructor that builds the designer controls.
Imports MdbSQL

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private TaInte As New Recordset("TaInte")
    Private TaRigheMov As New Recordset("TaRigheMov")
    ''' <summary>
    ''' Visual Basic array bounds are inclusive, so this holds 31 strings, indices 0 through 30.
    ''' </summary>
    Private RivaSezioni(30) As String

    Private RsAnagrafiche As New Recordset
    Private RsCausaliArt As New Recordset
    Private RsRiva As New Recordset

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
