' Declares the shared state of a partial Windows form: three False-initialised flags, helper
' objects, and recordsets built with the names TaInte, TaRigheMov and TaRighePag, plus its
' constructor.
Imports Mpu.MySys
Imports MpuResources
Imports MdbSQL
Imports GeneralCls
Imports System.Data.OleDb
Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False
    Dim NuovaRigaPagamento As Boolean = False

    Dim EN As New MdbSQL.Mengine()
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")

    Dim TaRigheMov As New MdbSQL.Recordset("TaRigheMov")
    Dim TaRighePag As New MdbSQL.Recordset("TaRighePag")
    Dim NoTrovato As Boolean = True
    Dim NonFareTrovatoNelFormLoad As Boolean = True

    ''' <summary>
    ''' InitializeComponent runs before anything else so the designer's controls exist before other
    ''' form code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
