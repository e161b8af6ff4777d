Imports System.IO
Imports Xunit

' L'importazione di una ditta del vecchio programma (WinCoge.accdb nella cartella NOME.DIT) con
' ImportaDaAccessFrm, aperta come fa la selezione ditta quando la ditta non è sul server (qui con
' Show: l'importazione gira tutta in Load, e un errore non lascia aperta una finestra modale).
Public Class ImportaDaAccessTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Un archivio WinCoge.accdb nella cartella NOME.DIT, letto con mdbtools finti come in FormeTests
    ' (con quel che mdbtools dà della tabella: le sue colonne e le sue righe), importato come la ditta
    ' Nome (con Lotto, da ImportaXXX sulla cartella che lo contiene, col server letto da DbGenerico);
    ' torna quel che Sql legge dalla ditta creata, che poi è eliminata.
    Private Function ImportaArchivio(Nome As String, Tabella As String, Colonne As String, Righe As String, Sql As String, Optional Lotto As Boolean = False) As DataTable
        Dim Cartella As String = If(Lotto, Path.Combine(D.Archivi, "Lotto"), D.Archivi)
        Dim Mdb As String = Path.Combine(Cartella, Nome & ".DIT", "WinCoge.accdb")
        Directory.CreateDirectory(Mdb & ".d")
        File.WriteAllText(Mdb, "")
        File.WriteAllText(Mdb & ".d/" & Tabella & ".schema", "CREATE TABLE [" & Tabella & "]" & vbLf & " (" & vbLf & Colonne & vbLf & ");" & vbLf)
        File.WriteAllText(Mdb & ".d/" & Tabella & ".csv", Righe)
        Dim Strumenti As String = Path.Combine(D.Archivi, "mdbtools"), Percorso As String = Environment.GetEnvironmentVariable("PATH")
        Directory.CreateDirectory(Strumenti)
        For Each Strumento In {"mdb-tables", "mdb-schema", "mdb-export"}
            File.WriteAllText(Path.Combine(Strumenti, Strumento), "#!/bin/sh" & vbLf & "eval f=\${$(($# - 1))}; eval t=\${$#}; [ $(basename $0) = mdb-tables ] && f=$t" & vbLf & "[ -f ""$f"" ] || { echo File not found >&2; exit 1; }" & vbLf &
                              "case $(basename $0) in mdb-tables) cd ""$f.d"" && ls *.csv | sed 's/.csv$//';; mdb-schema) cat ""$f.d/$2.schema"";; mdb-export) cat ""$f.d/$t.csv"";; esac" & vbLf)
        Next
        Process.Start(New ProcessStartInfo("chmod", "+x mdb-tables mdb-schema mdb-export") With {.WorkingDirectory = Strumenti, .UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Strumenti & ":" & Percorso)
        Dim DbGenerico As String = GetSetting("TalreDor", "Cartelle", "DbGenerico", "")
        Using F As New ConfrDb.ImportaDaAccessFrm
            If Lotto Then
                SaveSetting("TalreDor", "Cartelle", "DbGenerico", Ditta.Server)
                F.ImportaXXX(Cartella)
                If DbGenerico = "" Then DeleteSetting("TalreDor", "Cartelle", "DbGenerico") Else SaveSetting("TalreDor", "Cartelle", "DbGenerico", DbGenerico)
            Else
                F.ImportaSingoloArchivio(D.Archivi, Nome, Ditta.Server)
                F.Show()
            End If
        End Using
        Environment.SetEnvironmentVariable("PATH", Percorso)
        Dim T As New DataTable
        Using Cn As New SqlClient.SqlConnection(Ditta.Server & ";Initial Catalog=" & Nome & ".DIT")
            Call New SqlClient.SqlDataAdapter(Sql, Cn).Fill(T)
        End Using
        D.Db.Execute("DROP DATABASE [" & Nome & ".DIT]", True)
        Return T
    End Function

    ' L'archivio diventa la ditta sul server: la tabella con le sue righe e i loro ID, i booleani come
    ' -1 e 0, date e decimali come erano; l'archivio Access è rinominato.
    <Fact>
    Public Sub ArchivioAccess_DiventaLaDittaSulServer()
        Dim T As DataTable = ImportaArchivio(D.Nome & "V", "Clienti", vbTab & "[ID]" & vbTab & "Long Integer, " & vbLf & vbTab & "[Attivo]" & vbTab & "Boolean, " & vbLf &
                                             vbTab & "[DataIns]" & vbTab & "DateTime, " & vbLf & vbTab & "[Saldo]" & vbTab & "Currency, " & vbLf & vbTab & "[Nome]" & vbTab & "Text (50)",
                                             "ID,Attivo,DataIns,Saldo,Nome" & vbLf & "7,1,2019-03-15 00:00:00,1234.5600,""Rossi Mario""" & vbLf & "9,0,2020-11-30 00:00:00,-7.1000,""Bianchi Srl""" & vbLf,
                                             "select * from Clienti order by ID")
        Assert.Equal({"7 -1 15/03/2019 00:00:00 1234,56 Rossi Mario", "9 0 30/11/2020 00:00:00 -7,10 Bianchi Srl"}, T.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)))
        Assert.True(File.Exists(Path.Combine(D.Archivi, D.Nome & "V.DIT", "WinCogeACCESS.accdb")))
        Assert.DoesNotContain(D.Messaggi, Function(M) M.StartsWith("Impossibile aprire il database destinazione"))
        Assert.Empty(D.Errori)
    End Sub

    ' L'importazione di tutte le ditte di una cartella (ImportaXXX, sul modulo appena creato) porta
    ' l'archivio sul server, senza che il Load del modulo tenti un'importazione singola.
    <Fact>
    Public Sub ImportaXXX_PortaLArchivioSulServer()
        Dim T As DataTable = ImportaArchivio(D.Nome & "L", "Note", vbTab & "[ID]" & vbTab & "Long Integer, " & vbLf & vbTab & "[Nome]" & vbTab & "Text (50)",
                                             "ID,Nome" & vbLf & "3,""Verdi""" & vbLf, "select Nome from Note", Lotto:=True)
        Assert.Equal({"Verdi"}, T.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)))
        Assert.DoesNotContain(D.Messaggi, Function(M) M.StartsWith("Impossibile aprire"))
        Assert.Empty(D.Errori)
    End Sub

    ' Un'ora nella data e un campo Single arrivano sul server come erano.
    <Fact>
    Public Sub ArchivioAccess_OraESingle_ArrivanoSulServer()
        Dim T As DataTable = ImportaArchivio(D.Nome & "O", "Note", vbTab & "[ID]" & vbTab & "Long Integer, " & vbLf & vbTab & "[Quando]" & vbTab & "DateTime, " & vbLf & vbTab & "[Peso]" & vbTab & "Single",
                                             "ID,Quando,Peso" & vbLf & "4,2019-03-15 10:30:00,2.5" & vbLf, "select Quando, Peso from Note")
        Assert.Equal({"15/03/2019 10:30:00 2,5"}, T.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)))
        Assert.Empty(D.Errori)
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
