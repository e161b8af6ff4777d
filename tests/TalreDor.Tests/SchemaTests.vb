Imports Xunit
Imports TalreDor.Tests.Ditta

' Le finestre dell'issue 18 sulla copia della ditta d'esempio: tabelle, viste, colonne e tipi di
' Backup.bak come li usa il codice. Una stampa legge le sue righe, un salvataggio le scrive.
Public Class SchemaTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Apre la finestra, imposta i campi, preme il pulsante e restituisce i valori che il report ha
    ' letto: le righe dell'anteprima di stampa (modale o no) o della griglia VisGriglia.
    Private Function Stampa(F As Form, Pulsante As String, ParamArray Campi() As Object) As String
        Dim Testo As String = Nothing
        D.Risposte(GetType(MpuRe2.FrmAnteprima)) = Sub(A)
                                                      Testo = String.Join("|", CType(M(A, "Ds"), DataSet).Tables.Cast(Of DataTable).SelectMany(Function(T) T.Rows.Cast(Of DataRow)).SelectMany(Function(R) R.ItemArray))
                                                      A.Close()
                                                  End Sub
        F.Show()
        For i = 0 To Campi.Length - 1 Step 2
            M(F, Campi(i)).Value = Campi(i + 1)
        Next
        Chiama(F, Pulsante, F, EventArgs.Empty)
        Dim G As Form = M(Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), "VisGriglia")
        Dim Griglia As BrariZa.GrigliaX = M(G, "GrigliaMov")
        If Griglia.ZRecordSource <> "" Then
            Testo = String.Join("|", Griglia.G1.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value)))
            G.Close()
        End If
        Dim Fine As Date = Now.AddSeconds(20)
        Do While Testo Is Nothing And Now < Fine
            Application.DoEvents()
        Loop
        IO.File.AppendAllText("/tmp/schema18/dbg.txt", F.Name & vbLf & Testo & vbLf)
        F.Close()
        Assert.Empty(D.Errori)
        Return Testo
    End Function

    ' Una fattura al cliente C77 col numero e la data del documento, con la sua scadenza: partitari,
    ' elenco scritture contabili, scadenze ed estratto conto li stampano (viste con NDoc e DtDoc).
    <Fact>
    Public Sub Stampe_RegistrazioneConDocumento_MostranoNumeroDocumento()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('P','1010','Banca','Banca'), ('C','C77','Cliente','Cliente Srl')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare) values (900101, 2026, '2026-02-15', 5, '', '', '', 'Vendita', 'FT77', '2026-02-10', 'C', 'C77', 100)", True)
        D.Db.Execute("insert into Movimenti (Articolo, Anno, Posi, Cfp, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga) values (900101, 2026, 1, 'P', '1010', 100, 0, 'incasso', 0)", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, Nl, CFP, Conto, DataScad, Importo, Saldo, AP, Tipo) values (900101, 2026, 1, 900101, 'C', 'C77', '2026-03-31', 100, 0, 'A', '')", True)
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StMovxConto, "pStampa_Click", "DaConto", "1010", "AaConto", "1010"))
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StArticoli, "ConfermaStampaNuovo_Click"))
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StScadxConto, "pStampaScadPerConto_Click", "DaConto", "C77", "AaConto", "C77"))
        Assert.Contains("FT77", Stampa(New TalreDor.StEstrattoConto, "pStampaScadPerConto_Click", "DaConto", "C77", "AaConto", "C77"))
    End Sub

    ' Un Ddt al cliente C78 col prodotto PX: dettaglio movimentazione per prodotto e giornale
    ' di magazzino (estremi del documento dalla vista), elenco prodotti (TmpGrElencoProdottiNew) e
    ' movimenti per tipo documento (il magazzino in TmpGrMovimentiPerTipoDoc).
    <Fact>
    Public Sub Magazzino_DdtDelProdotto_StampeEGriglieLoLeggono()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C78','Cliente','Cliente Spa')", True)
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, NoMovMag, Fisso) values ('PX','Vite','NR',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900102, 2026, '2026-03-01', 9, '', '', 'C31', 'DDT9', '2026-03-01', 'C', 'C78')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est, NDoc, DtDoc, Mag) values (900102, 2026, 'C31', 9, '', 'DDT9', '2026-03-01', 'M2')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900102, 2026, 1, 900102, 'C31', 'PX', 'Vite', 'NR', 3, 2, 6, 'S')", True)
        Assert.Contains("DDT9", Stampa(New TalreDor.MovimentiPerProdotto, "pVisualizzaSuGriglia_Click", "DaProdotto", "PX", "AaProdotto", "PX"))
        Assert.Contains("DDT9", Stampa(New TalreDor.StGiornaleMag, "ConfermaStampaCompattaNuovo_Click"))
        Assert.Contains("PX", Stampa(New TalreDor.ElencoProdotti, "pVisualizzaSuGrigliaNew_Click", "DaProdotto", "PX", "AaProdotto", "PX"))
        Assert.Contains("DDT9", Stampa(New TalreDor.StMovimentiPerTipoDocTest, "pVisualizzaSuGrigliaNuovo_Click", "TipoDocX", "C31"))
    End Sub
End Class
