' Part of a Windows Forms form whose field initializers create its helper objects when an instance
' is built.
Imports System.Drawing.Imaging
Imports MdbSQL
Imports Utility
Imports GeneralCls
Imports BrariZa
Partial Public Class zTipiFatture
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")

    ''' <summary>
    ''' Field initializers run before this body, so those objects already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
