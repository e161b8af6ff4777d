''' <summary>
''' classe di definizione dei Parametri di apertura database/creazione tabella
''' </summary>
''' <remarks>ha i due campi NomeTabella e Db</remarks>
Public Class Parameters
    ''' <summary>
    ''' La tabella che verrà creata sulla base dei campi contenuti in Db
    ''' </summary>
    ''' <remarks>viene creata sulla base dei campi contenuti in Db</remarks>
    Public NomeTabella As String
    ''' <summary>
    ''' il database su cui verrà creata la tabella
    ''' </summary>
    ''' <remarks>deve essere aperto (!)</remarks>
    Public Db As Mdb
End Class
