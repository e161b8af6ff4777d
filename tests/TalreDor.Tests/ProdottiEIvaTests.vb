Imports Xunit
Imports TalreDor.Tests.Ditta

' La stampa dei movimenti per prodotto e l'apertura delle registrazioni IVA sotto Mono,
' sulla copia della ditta d'esempio.
Public Class ProdottiEIvaTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        ' Il riquadro arancione dei campi di ricerca (codice non esistente) si chiude con ok.
        D.AnnotaFrmMsgBox()
    End Sub

    ' Magazzino > movimenti per prodotto, Stampa: il prodotto PZ caricato da un Ddt fornitore si
    ' stampa (anteprima col titolo), col prodotto, il suo carico e i totali, senza errori.
    <Fact>
    Public Sub MovimentiPerProdotto_Stampa_ApreLAnteprima()
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, NoMovMag, Fisso) values ('PZ','Rondella','NR',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900301, 2026, '2026-03-02', 3, '', '', 'F31', 'B3', '2026-03-02', 'F', 'F3')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900301, 2026, 'F31', 3, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900301, 2026, 1, 900301, 'F31', 'PZ', 'Rondella', 'NR', 5, 1, 5, 'C')", True)
        Dim F As Form = Apre("DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem_Click", "MovimentiPerProdotto")
        D.Usa(F, "DaProdotto", "PZ", "AaProdotto", "PZ", "pStampa_Click", 0)
        Dim A As Form = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).Single
        Dim Testo As String = String.Join("|", CType(M(A, "Ds"), DataSet).Tables.Cast(Of DataTable).SelectMany(Function(T) T.Rows.Cast(Of DataRow)).SelectMany(Function(R) R.ItemArray))
        A.Close()
        F.Close()
        Assert.Contains("Movimenti per conto (partitari)", Testo)
        Assert.Contains("Rondella", Testo)
        Assert.Contains("totali", Testo)
        Assert.Empty(D.Errori)
    End Sub

    ' La situazione costi di tutti i prodotti (codice vuoto, come per l'elenco): SC1 comprato a maggio
    ' e SC2 a giugno hanno ciascuno il costo ultimo del proprio ultimo acquisto.
    <Fact>
    Public Sub SituazioneCosti_TuttiIProdotti_CostoUltimoDiCiascuno()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900321, 2025, '2025-05-02', 21, '', '', 'F31', 'B21', '2025-05-02', 'F', 'F3'), (900322, 2025, '2025-06-03', 22, '', '', 'F31', 'B22', '2025-06-03', 'F', 'F3')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900321, 2025, 'F31', 21, ''), (900322, 2025, 'F31', 22, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900321, 2025, 1, 900321, 'F31', 'SC1', 'Dado', 'NR', 4, 2, 8, 'C'), (900322, 2025, 1, 900322, 'F31', 'SC2', 'Bullone', 'NR', 2, 3, 6, 'C')", True)
        Dim Costi As New TalreDor.SituazCostiCls(D.Db, "", #1/1/2025#, #12/31/2025#)
        Dim Ultimi As String = Costi.LeggeSituazCosti("SC1").CostoUltimo.ToString("0.##") & " " & Costi.LeggeSituazCosti("SC2").CostoUltimo.ToString("0.##")
        Costi.Dispose()
        Assert.Equal("2 3", Ultimi)
    End Sub

    ' Magazzino > prodotti movimentati per mese: VT_1 e VTA, nell'ordine della ditta (VT_1 prima),
    ' scaricati dallo stesso Ddt: ciascuno ha la sua riga con la sua quantita'.
    <Fact>
    Public Sub MovimentiPerMese_DueProdotti_UnaRigaCiascuno()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900311, 2026, '2026-04-01', 11, '', '', 'C31', 'DDT11', '2026-04-01', 'C', 'C3')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900311, 2026, 'C31', 11, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900311, 2026, 1, 900311, 'C31', 'VT_1', 'Vite', 'NR', 2, 1, 2, 'S'), (900311, 2026, 2, 900312, 'C31', 'VTA', 'Vite', 'NR', 3, 1, 3, 'S')", True)
        Using F As New TalreDor.MovimentiPerProdottoNoCS
            F.Show()
            D.Usa(F, "SoloTipoDocX", "C31", "AnnoX", 2026, "DaProdotto", "VT_1", "AaProdotto", "VTA", "pConferma2_Click", 0)
            CType(M(Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), "VisGriglia"), Form).Close()
            F.Close()
        End Using
        Assert.Equal({"VT_1 2", "VTA 3"}, D.Righe("select CodiceRiga, cast(TotQ as int) from TmpGrPerMese where CodiceRiga like 'VT%' order by CodiceRiga"))
    End Sub

    ' Contabilita' > registrazioni IVA, dal menu: si apre con l'anno proposto e senza i messaggi dei
    ' campo Anno obbligatorio lasciato vuoto (sotto Mono il fuoco si sposta gia' nel Load). Il
    ' registro proposto V1 della ditta d'esempio non ha il conto IVA: il programma lo dice e lo toglie.
    <Fact>
    Public Sub RegistrazioniIva_DalMenu_SiApreSenzaAnnoVuotoSegnalato()
        D.Messaggi.Clear()
        Dim F As Form = Apre("RegistrazioniIVAfattureCorrispettiviToolStripMenuItem_Click", "RegistrazioniIva")
        Application.DoEvents()
        Assert.Equal(CInt(D.Db.RicTabN("Anni", "Anno", "Predef", -1)), CInt(M(F, "AnnoX").Value))
        F.Close()
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Anno"))
        Assert.Contains(D.Messaggi, Function(T) T.StartsWith("Sul registro iva V1"))
        Assert.Empty(D.Errori)
    End Sub
End Class
