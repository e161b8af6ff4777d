Imports System.Data.SqlClient
Imports BrariZa
Imports Xunit

' Rt, RtCombo and GrigliaX read through MdbSQL from the SQL Server stand-in that tests/run starts.
Public Class DatiTests

    ''' <summary>
    ''' Creates BrariZaTest through master if it is missing, then rebuilds Clienti with three rows.
    ''' Their IDENTITY IDs are 1, 2 and 3, so every test starts from the same data.
    ''' </summary>
    Private Shared Function ApreDb() As MdbSQL.Mdb
        Using C As New SqlConnection("Data Source=127.0.0.1;Initial Catalog=master;User ID=sa;Password=x")
            C.Open()
            Call New SqlCommand("IF DB_ID('BrariZaTest') IS NULL CREATE DATABASE BrariZaTest", C).ExecuteNonQuery()
        End Using
        Dim Db As New MdbSQL.Mdb
        Db.Open(New MdbSQL.Mengine, "Data Source=127.0.0.1;Initial Catalog=BrariZaTest;User ID=sa;Password=x")
        Db.Execute("IF OBJECT_ID('Clienti') IS NOT NULL DROP TABLE Clienti")
        Db.Execute("CREATE TABLE Clienti (ID int IDENTITY(1,1) PRIMARY KEY, Cod nvarchar(10), Descrizione nvarchar(50), Saldo decimal(18,2))")
        Db.Execute("INSERT INTO Clienti (Cod, Descrizione, Saldo) VALUES ('A1', 'Alfa', 10.5), ('B2', 'Beta', 0), ('C3', 'Gamma', 3)")
        Return Db
    End Function

    <Fact>
    Public Sub Dati_RtRisolveIlCodice_GrigliaXTrovaLaRiga()
        Dim Db = ApreDb(), F As New Form
        Dim R As New Rt With {.zTipo = GetType(String), .zRecordSource = "select * from Clienti", .zNomeCampoIngresso = "Cod", .zNomeCampoDescr = "Descrizione", .Db = Db}
        Dim G As New GrigliaX With {.Db = Db, .ZRecordSource = "select * from Clienti"}
        F.Controls.AddRange({R, G})
        F.Show()
        Dim Trovato As Long
        AddHandler R.Trovato, Sub(ID, Descr, Cod) Trovato = ID
        ' The code is looked up by Cod in zRecordSource. B2 was inserted second, so Trovato must
        ' bring ID 2, and its Descrizione must appear in Label2.
        R.Value = "B2"
        Assert.Equal(2, Trovato)
        Assert.Equal("Beta", R.Controls("Label2").Text)

        ' The update happens after the grid was bound, so McRefresh1 is needed to re-read the
        ' data.
        Db.Execute("UPDATE Clienti SET Saldo = NULL WHERE Cod = 'B2'")
        G.McRefresh1()
        ' Moves the current row to the one whose Cod is C3, which has ID 3.
        G.PosizionaNew("C3", "Cod")
        Dim Griglia = CType(G.Controls.Find("G1", True)(0), DataGridView)
        Assert.Equal(3, Griglia.CurrentRow.Cells("ID").Value)
        ' The NULL must not break the sum: 10.5 + NULL + 3 gives 13.5.
        Assert.Equal(13.5D, G.Totale("Saldo"))
        ' A misspelled column name must produce exactly one message rather than an exception.
        Assert.Single(ControlliMonoTests.Messaggi(Sub() G.Totale("Sald")))
        ' Of Alfa, Beta and Gamma, only Gamma contains mm, so one row remains.
        G.Filtra("mm")
        Assert.Equal(1, Griglia.Rows.Count)
        F.Close()
    End Sub

    ' RtCombo picks the item whose code is the value itself, not a longer code listed before it.
    <Fact>
    Public Sub Dati_RtComboSceglieIlCodiceEsatto()
        ' The union adds A12, and the descending order puts it before A1. A match on the code's
        ' prefix would therefore pick A12.
        Dim F As New Form, R As New RtCombo With {.Db = ApreDb(), .zRecordSource = "select Cod, Descrizione from Clienti union all select 'A12', 'Alfa2' order by Cod desc"}
        F.Controls.Add(R)
        R.Value = "A1"
        Assert.Equal("A1", R.Value)
        F.Close()
    End Sub

    ' AggiornaRiga on a query with a table alias and an OR in its WHERE re-reads just that row.
    <Fact>
    Public Sub Dati_GrigliaXAggiornaRiga_ConAliasEOr()
        Dim Db = ApreDb(), F As New Form
        ' The alias c and the OR must both survive when AggiornaRiga re-reads a single row of this
        ' query.
        Dim G As New GrigliaX With {.Db = Db, .ZRecordSource = "select * from Clienti c where c.Cod = 'A1' or c.Cod = 'B2'"}
        F.Controls.Add(G)
        F.Show()
        G.McRefresh1()
        Db.Execute("UPDATE Clienti SET Descrizione = 'Beta2' WHERE ID = 2")
        Dim Esito As String = Nothing
        ' The change happens after McRefresh1, so only AggiornaRiga can bring Beta2 into the grid.
        ' The test expects an empty return string and no message.
        Assert.Empty(ControlliMonoTests.Messaggi(Sub() Esito = G.AggiornaRiga(2)))
        Assert.Equal("", Esito)
        Dim Griglia = CType(G.Controls.Find("G1", True)(0), DataGridView)
        ' The row order and the row count stay the same; only row 2's Descrizione changes.
        Assert.Equal({"1 Alfa", "2 Beta2"}, Griglia.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("ID").Value & " " & R.Cells("Descrizione").Value).ToArray)
        F.Close()
    End Sub

End Class
