' Holds the state of a Windows Forms form in one partial class: three recordsets, shared helper
' objects and several Boolean flags that all start False, plus a constructor that builds the
' form's controls.
Imports BrariZa
Imports MdbSQL
Imports GeneralCls
Imports System.Collections.Generic

Partial Public Class RegistrazioniPrimaNotaPiuScad
    Inherits System.Windows.Forms.Form

    Private NuovoDoc As Boolean = False
    Private NuovaRiga As Boolean = False


    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private TaInte As New Recordset("TaInte")
    Private TaRigheMov As New Recordset("TaRigheMov")
    Private TarighePag As New Recordset("TaRighePag")
    Private StoCaricandoRegPreImp As Boolean = False

    Private RigaHaScadenze As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first in the constructor, so that the designer-created controls
    ''' exist before any other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
