' Holds per-instance state for this partial Windows Forms class: flags, helper objects and four
' Recordset instances, plus a constructor that builds the designer controls.
Imports System.Data.OleDb
Imports MdbSQL
Imports GeneralCls.GeneralCls
Imports System.Math
Imports BrariZa
Imports System.Drawing.Color
Imports Utility
Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False ' per la normale registrazione
    Dim NuovaRiga As Boolean = False ' per la normale registrazione
    Dim NuovaRigaScad As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Each Recordset is created once per form instance, from the name string passed to its
    ''' constructor.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheIva As New Recordset("TaRigheIva")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    Dim TaRigheScad As New Recordset("TaRigheScad")

    Dim SettaDatiInCorso As Boolean = False 'molto importante ( come nella registrazione della prima nota)

    Dim NonFareTrovatoNelFormLoad As Boolean = True

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
