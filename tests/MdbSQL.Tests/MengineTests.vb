Imports System.IO
Imports MdbSQL
Imports Xunit

Public Class MengineTests

    ''' <summary>
    ''' Writes a 64-byte file that is all zeros except byte 20, which is set to Jet; the test treats
    ''' 1 as a file to keep as it is and 0 as one that needs the newer copy.
    ''' </summary>
    Private Shared Function Mdb(Percorso As String, Jet As Byte) As String
        Dim B(63) As Byte
        B(20) = Jet
        File.WriteAllBytes(Percorso, B)
        Return Percorso
    End Function

    <Fact>
    Public Sub AssicuraAccess2000_UsaCopiaAggiornata_OppureLasciaIlPercorso()
        ' A fresh random folder keeps the file names below from colliding between runs.
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim En As New Mengine, Msg As String = ""

        Dim P2000 = Mdb(Path.Combine(Dir, "b.mdb"), 1)
        Assert.True(En.AssicuraMdbFormatoAccess2000(P2000, Msg))
        Assert.Equal(Path.Combine(Dir, "b.mdb"), P2000)

        Dim P97 = Mdb(Path.Combine(Dir, "a.mdb"), 0)
        Mdb(Path.Combine(Dir, "a-2000.mdb"), 1)
        ' Making a.mdb a day older leaves a-2000.mdb the newer file, and the test expects the path
        ' to switch to that copy.
        File.SetLastWriteTimeUtc(P97, Date.UtcNow.AddDays(-1))
        Assert.True(En.AssicuraMdbFormatoAccess2000(P97, Msg))
        Assert.Equal(Path.Combine(Dir, "a-2000.mdb"), P97)

        Dim Mancante = Path.Combine(Dir, "x.mdb")
        ' A missing file returns False and reports the problem through Msg rather than throwing.
        Assert.False(En.AssicuraMdbFormatoAccess2000(Mancante, Msg))
        Assert.Contains("non trovato", Msg)
    End Sub

End Class
