Namespace FTP
    ''' <summary>
    ''' FTP download client of the help form; McHelpFrm follows its progress through PercCompletata.
    ''' </summary>
    Public Class FTPclient
        Public Event PercCompletata(ByVal P As Integer)
    End Class
End Namespace
