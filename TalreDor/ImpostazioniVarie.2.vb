' Part of a Windows form; each instance creates its own three helper objects.
Imports GeneralCls

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Builds the form's designer-defined controls when the form is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
