Imports System.IO
Imports Xunit

' Ogni classe ha la sua copia della ditta, e la ditta aperta (DbDitta) è una sola: una classe alla volta.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' L'importazione di una ditta del vecchio programma (WinCoge.accdb nella cartella NOME.DIT) con
' ImportaDaAccessFrm, aperta come fa la selezione ditta quando la ditta non è sul server (qui con
' Show: l'importazione gira tutta in Load, e un errore non lascia aperta una finestra modale).
Public Class ImportaDaAccessTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Una cartella senza l'archivio Access: il messaggio del programma, nessun database creato e la
    ' finestra si chiude senza eccezioni.
    <Fact>
    Public Sub CartellaSenzaArchivio_MessaggioENessunaDitta()
        Directory.CreateDirectory(Path.Combine(D.Archivi, "Sbagliata.DIT"))
        Using F As New ConfrDb.ImportaDaAccessFrm
            F.ImportaSingoloArchivio(D.Archivi, "Sbagliata", Ditta.Server)
            F.Show()
        End Using
        Assert.Contains(D.Messaggi, Function(T) T.StartsWith("Impossibile aprire il database origine"))
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(D.Db, "SELECT name FROM master.dbo.sysdatabases where Name='Sbagliata.DIT'")
        Assert.True(Rs.NoMatch)
        Rs.Dispose()
        Assert.Empty(D.Errori)
    End Sub
End Class
