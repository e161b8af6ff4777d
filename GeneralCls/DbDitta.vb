''' <summary>
''' La ditta aperta: SelezioneDitta riempie l'istanza che riceve (stringhe di connessione e cartelle)
''' e la restituisce al programma.
''' </summary>
Public Class DbDitta
    Public DB As String = ""             ' prima riga di Db.ini: il server, senza catalogo
    Public StrConn As String = ""        ' DB & ";Initial Catalog=<NomeDitta>.DIT"
    Public MpuStrConn As String = ""     ' DB & ";Initial Catalog=MPU"
    Public LannodexStrConn As String = ""
    Public StrConnLocale As String = ""
    Public NomeDitta As String = ""
    Public DirDittaCorrente As String = ""
    Public DirArcDoc As String = ""
    Public DirTi As String = ""
    Public DirTalreDor As String = ""
    Public DtUltimoBackup As Date
    Public TipoUt As String = ""
    Public Utente As String = ""
End Class
