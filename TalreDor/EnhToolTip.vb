Namespace Global.System

    ''' <summary>
    ''' The tooltip component that FrmSeltaRegCont's designer places on the form (EnhToolTip1):
    ''' the Windows Forms ToolTip under the name the designer gives it.
    ''' </summary>
    Public Class EnhToolTip
        Inherits Windows.Forms.ToolTip
    End Class

End Namespace
