Imports System.IO
Imports Xunit
Imports TalreDor.Tests.Ditta

' Le registrazioni (fatture, corrispettivi, categorie cespiti, saldi di apertura,
' intestazione documenti), sulla copia della ditta d'esempio. La ditta d'esempio non ha ancora le
' righe che servono (conti, causali delle fatture e dei corrispettivi, conti dei registri, dati per
' la fattura elettronica): il costruttore le mette nella copia.
Public Class RegistrazioniTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        ' Il riquadro arancione dei campi di ricerca (codice non esistente) si chiude con ok.
        D.AnnotaFrmMsgBox()
        If D.Db.Esiste("Anagrafiche", "Cod", "4000") Then Exit Sub
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, Fisso) values ('P','1000','Cassa','Cassa','P',0), ('P','1900','Apertura conti','Apertura conti','P',0), ('P','2000','Iva c/vendite','Iva c/vendite','P',0), ('P','4000','Ricavi','Ricavi','P',0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, PIva, CodFisc, Indirizzo, Cap, Localita, Prov, IdPaese, CodDestFatXml, Fisso) values ('C','1','Rossi Srl','Rossi Srl','01234567897','01234567897','Via Roma 1','10100','Torino','TO','IT','0000000',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='2000', CausaleArt='FV' where Cod='V1'", True)
        D.Db.Execute("update RegistriIva set ContoIva='2000', CausaleArt='CO', Cfp='P', Conto='1000', CfpFatture='P', ContropFatture='4000' where Cod='C1'", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FV','Fattura vendita',0), ('CO','Corrispettivi',0)", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('DatiDitta','PaRagSoc','Ditta Esempio Srl'), ('DatiDitta','PaIndirizzo','Via Po 2'), ('DatiDitta','PaCap','10121'), ('DatiDitta','PaLocalita','Torino'), ('DatiDitta','PaProv','TO'), ('DatiDitta','PaNazioneCed','IT'), ('DatiDitta','piva','07654321095'), ('DatiDitta','codfisc','07654321095'), ('DatiDitta','codfiscdatitrasm','07654321095'), ('DatiDitta','RegimeFiscale','RF01')", True)
    End Sub

    ' Fatture > C21: una fattura di due righe si salva col suo file FatturaPA; riaperta, la prima
    ' riga (senza altri dati gestionali) cambia quantita' e prezzo e si salva di nuovo.
    <Fact>
    Public Sub Fattura_DueRighe_SalvataConLaFatturaPA_RiapertaEModificata()
        Using F As New TalreDor.RegFatture
            F.Show()
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "ContoInte").Value = "1"
            M(F, "DtDoc").Value = M(F, "Data").Value
            M(F, "NDoc").Value = "1"
            M(F, "Quadro").Value = "TD01"
            RigaFattura(F, "Consulenza", 2, 100)
            RigaFattura(F, "Manutenzione", 1, 50)
            Chiama(F, "PNuovaRigaScad_Click", F, EventArgs.Empty)
            M(F, "ImportoScad").Value = 305
            Chiama(F, "pConfermaRigaScad_Click", F, EventArgs.Empty)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)

            Dim Articolo As Long = D.Db.RicTabN("Articoli", "Articolo", "Riva", "V1", "NDoc", "1")
            Dim Xml As String = Path.Combine(D.Archivi, D.Nome & ".DIT", "FattureElettroniche", "Attive", D.Db.RicTabN("Articoli", "NomeFileXml", "Articolo", Articolo))
            Assert.True(File.Exists(Xml), Xml)
            Assert.Contains("<Descrizione>Manutenzione</Descrizione>", File.ReadAllText(Xml))

            Chiama(F, "PApri_Click", F, EventArgs.Empty)
            Chiama(F, "GrigliaRighecorpo_Trovato", CLng(D.Db.RicTabN("Fatture_R", "ID", "Descrizione", "Consulenza")))
            M(F, "QuantitaCorpo").Value = 4
            M(F, "PrezzoCorpo").Value = 50
            Chiama(F, "PConfermaRigaCorpo_Click", F, EventArgs.Empty)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(D.Db, "select * from Fatture_R where Descrizione='Consulenza'")
        Assert.Equal("4 50 200", CDec(Rs.Field("Quantita").Value).ToString("0.##") & " " & CDec(Rs.Field("Prezzo").Value).ToString("0.##") & " " & CDec(Rs.Field("Importo").Value).ToString("0.##"))
        Rs.Dispose()
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Altri dati gestionali"))
    End Sub

    ' Fatture > fatturazione automatica ddt emessi: la query dei ddt che fallisce (qui manca una
    ' colonna che legge) si segnala e chiude la tabella temporanea: la finestra poi si chiude.
    <Fact>
    Public Sub FatturazioneAutomatica_QueryFallita_LaFinestraSiChiude()
        D.Db.Execute("exec sp_rename 'Fatture.Banca', 'BancaX', 'COLUMN'", True)
        Try
            Using F As New TalreDor.RegFatture
                F.Show()
                Chiama(F, "pFatturazAutom_Click", F, EventArgs.Empty)
                Chiama(F, "pConfermaFatturazAutom_Click", F, EventArgs.Empty)
                F.Close()
            End Using
        Finally
            D.Db.Execute("exec sp_rename 'Fatture.BancaX', 'Banca', 'COLUMN'", True)
        End Try
        Assert.Contains(D.Messaggi, Function(T) T.StartsWith("Recordset.Open"))
    End Sub

    ' Fatture, una fattura di due righe aperta: "esporta PA" sta tutto dentro il riquadro "apri
    ' registrazione" (alto 160) e scrive, nella cartella del programma FatturaPA, il file CSV coi
    ' record della fattura: trasmissione (10), documento col totale 305.00, righe, riepilogo IVA (70).
    ' Senza una fattura in N.Protocollo dice soltanto di sceglierne una.
    <Fact>
    Public Sub Fattura_EsportaPA_IlCsvHaIRecordDellaFattura()
        SaveSetting("FatturaPA", "Impostazioni", "CartellaXML", D.Archivi)
        Using F As New TalreDor.RegFatture
            F.Show()
            M(F, "NprotEst").Value = "99"
            Chiama(F, "NprotEst_zKeyUp1", F, EventArgs.Empty)
            Assert.Equal("Selezionare una fattura nella casella 'n.protocollo' (fatture)", D.Usa(F, "pEsportaPA_Click", 0))
            Fattura(F, "12", 305, "Progetto", 2, 100, "Assistenza", 1, 50)
            Dim B As Control = M(F, "pEsportaPA"), Riquadro As Rectangle = B.Bounds
            Riquadro.Offset(B.Parent.Location)
            Assert.True(B.Parent.Parent.ClientRectangle.Contains(Riquadro), Riquadro.ToString)
            RispondeSi(F)
            D.Usa(F, "pEsportaPA_Click", 0)
            F.Close()
        End Using
        DeleteSetting("FatturaPA")
        Dim Csv As String = File.ReadAllText(Directory.GetFiles(D.Archivi, "IT0123456789712-*.csv").Single)
        Assert.StartsWith("""10DatiTrasmissione"";""IT"";""07654321095""", Csv)
        Assert.Contains(";""12"";305.00;", Csv)
        Assert.Contains("""Progetto"";2.00;"""";100.00000;"""";;;200.00;22.00;", Csv)
        Assert.Contains("""70DatiRiepilogo"";22.00;"""";;;250.00;55.00;", Csv)
    End Sub

    ' Fatture > "cerca nelle righe dei documenti": il doppio clic su una riga di un'altra fattura la
    ' sceglie come scriverne il numero in N.Protocollo, e Apri apre quella.
    <Fact>
    Public Sub Fattura_CercaNelleRighe_ApriApreLaFatturaScelta()
        Using F As New TalreDor.RegFatture
            F.Show()
            Fattura(F, "21", 122, "Riparazione", 1, 100)
            Fattura(F, "22", 61, "Verniciatura", 1, 50)
            Dim Riga As Long = D.Db.RicTabN("Fatture_R", "ID", "Descrizione", "Riparazione")
            D.Risposte(GetType(TalreDor.FrmProdottiRecenti)) = Sub(X) Chiama(X, "GrigliaRighe_Trovato", Riga)
            D.Usa(F, "pCercaNelleRighe_Click", 0, "PApri_Click", 0)
            Assert.Equal("21", CStr(M(F, "NDoc").Value))
            F.Close()
        End Using
    End Sub

    ' Registrazioni IVA, registro acquisti A1: la scadenza aggiunta a mano e' passiva, come quelle
    ' fatte in automatico, e cosi' si paga da "Scadenze passive".
    <Fact>
    Public Sub RegistrazioniIva_Acquisti_LaScadenzaAManoEPassiva()
        D.Db.Execute("update RegistriIva set ContoIva='2000' where Cod='A1'", True)
        Using F As New TalreDor.RegistrazioniIva
            F.Show()
            Assert.Equal("", D.Usa(F, "RIvaX", "A1", "PNuovo_Click", 0))
            Chiama(F, "PNuovaRigaScad_Click", F, EventArgs.Empty)
            Assert.Equal("P", M(F, "AP").Value)
            F.Close()
        End Using
    End Sub

    ' Registrazioni IVA, registro acquisti A1: su una contropartita senza percentuale di costo non
    ' deducibile vale quella del codice iva (40 %): dei 1000 di imponibile 400 vanno al conto dei
    ' costi non deducibili e 600 restano alla contropartita.
    <Fact>
    Public Sub RegistrazioniIva_CostoNonDeducibile_PercentualeDelCodiceIva()
        D.Db.Execute("update RegistriIva set ContoIva='2000' where Cod='A1'", True)
        D.Db.Execute("insert into CodiciIva (Cod, Descrizione, Perc, PercCostoNonDed, ContoCostiNonDed, Fisso) values ('ND40','Iva 22% costo non deducibile 40%',22,40,'1900',0)", True)
        Using F As New TalreDor.RegistrazioniIva
            F.Show()
            D.Usa(F, "RIvaX", "A1", "PNuovo_Click", 0, "CodIva", "ND40", "Imponibile", 1000, "ContoR1", "4000", "PCostoDed_Click", 0)
            Assert.Equal("600 400 1900", CDec(M(F, "ImportoR1").Value).ToString("0.##") & " " & CDec(M(F, "ImportoR2").Value).ToString("0.##") & " " & M(F, "ContoR2").Value)
            F.Close()
        End Using
    End Sub

    ' Registrazione pagamenti tramite selezione scadenze, passive: senza importo spese la pagina delle
    ' scadenze si apre senza chiedere il conto spese ed elenca la scadenza del fornitore, che pagata a
    ' saldo scrive il pagamento, i movimenti e la scadenza saldata.
    <Fact>
    Public Sub Pagamenti_ScadenzaPassiva_PagataASaldo()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, Fisso) values ('F','F1','Fornitore Uno','Fornitore Uno',0)", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('PF','Pagamento fornitore',0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900301, 2026, '2026-12-10', 1, '', 'A1', '', 'Fattura acquisto', 'FT-123', '2026-12-10', 'F', 'F1', 122, '')", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, AP, Cfp, Conto, DataScad, Importo, NL, Tipo, Saldo) values (900301, 2026, 10, 'P', 'F', 'F1', '2026-12-31', 122, 900301, '01', 0)", True)
        Using F As New TalreDor.ResistrazioniPagamento
            F.Show()
            D.Usa(F, "APX", "P", "PNuovo_Click", 0, "CausaleArt", "PF", "ContoCassaBanca", "1000", "ContoInte", "F1")
            Dim Schede As Object = M(F, "TabControlInserimentoDati")
            Schede.Refresh()
            Dim Scheda As RectangleF = M(M(F, "TabDati2"), "Pa").GetBounds()
            Chiama(Schede, "McTab_MouseClick", Schede, New MouseEventArgs(MouseButtons.Left, 1, CInt(Scheda.X + Scheda.Width / 2), CInt(Scheda.Y + Scheda.Height / 2), 0))
            Assert.Same(M(F, "TabDati2"), Schede.SelectedPage)
            Assert.Empty(D.Messaggi)
            Chiama(F, "ContoInte_Trovato", 0L, "", "")
            Dim Scadenza As DataGridViewRow = CType(M(F, "GrigliaRigheScad"), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).Single
            Chiama(F, "GrigliaRigheScad_Trovato", CLng(Scadenza.Cells("ID").Value))
            D.Usa(F, "Saldo", True, "PConfermaRigaPagamento_Click", 0, "PConferma_Click", 0)
            F.Close()
        End Using
        Assert.Equal("122,00 True", D.Righe("select ImportoPagato, Saldo from Pagamenti where NlScadenza=900301").Single)
        Assert.True(D.Db.RicTabN("Scadenze", "Saldo", "NL", 900301))
        Assert.Equal({"F F1 122,00 0,00", "P 1000 0,00 122,00"}, D.Righe("select Cfp, Conto, ImpoDare, ImpoAvere from Movimenti where Articolo=(select Articolo from Pagamenti where NlScadenza=900301) order by Posi"))
    End Sub

    ' Registrazione pagamenti (nuova), scadenze passive: il pagamento in acconto gia' confermato,
    ' riaperto e saldato con un arrotondamento senza il conto arrotondamenti, resta com'era: si
    ' scarta la modifica, non la riga.
    <Fact>
    Public Sub PagamentiNew_ArrotondamentoSenzaConto_IlPagamentoConfermatoResta()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, Fisso) values ('F','F2','Fornitore Due','Fornitore Due',0)", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, AP, Cfp, Conto, DataScad, Importo, NL, Tipo, Saldo) values (900331, 2026, 10, 'P', 'F', 'F2', '2026-12-31', 122, 900331, '01', 0)", True)
        Using F As New TalreDor.RegistrazioniPagamNew
            F.Show()
            D.Usa(F, "APX", "P", "PNuovo_Click", 0, "ContoInte", "F2")
            Chiama(F, "ContoInte_Trovato", 0L, "", "")
            Chiama(F, "GrigliaRigheScad_Trovato", CLng(D.Db.RicTabN("Scadenze", "ID", "NL", 900331)))
            D.Usa(F, "ImportoPagato", 50D, "PConfermaRigaPagamento_Click", 0)
            Dim Pag As MdbSQL.Recordset = M(F, "TaRighePag")
            Pag.Refresh()
            Chiama(F, "GrigliaRighePag_Trovato", CLng(Pag.Field("ID").Value))
            D.Usa(F, "Saldo", True, "ImportoPagato", 120D, "Arrot", 2D, "PConfermaRigaPagamento_Click", 0)
            Pag.Refresh()
            Assert.Equal(50D, CDec(Pag.Field("ImportoPagato").Value))
            F.Close()
        End Using
    End Sub

    ' Pagamenti di una riga di prima nota: la scadenza di 100 saldata da un'altra registrazione con
    ' 59,98 piu' 0,02 di arrotondamento ha residuo 40 per questa, il cui acconto di 40 non si riscrive
    ' (riaprirebbe la scadenza saldata).
    <Fact>
    Public Sub PagamentiDiPosi_ScadenzaSaldataConArrotondamento_ResiduoSenzaLArrotondamento()
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, AP, Cfp, Conto, DataScad, Importo, NL, Tipo, Saldo) values (900341, 2026, 10, 'A', 'C', '1', '2026-12-31', 100, 900341, '01', -1)", True)
        D.Db.Execute("insert into Pagamenti (Articolo, Anno, Posi, nlScadenza, ArticoloFattPagata, ImportoPagato, Arrot, Saldo) values (900342, 2026, 10, 900341, 900341, 59.98, 0.02, -1), (900343, 2026, 10, 900341, 900341, 40, 0, 0)", True)
        Dim Righe As List(Of TalreDor.RigaPagamentoScad) = TalreDor.ScadenzePagamentiHelper.CaricaPagamentiDiPosi(D.Db, 900343, 10)
        Assert.Equal(40D, Righe.Single.Residuo)
        Assert.False(TalreDor.ScadenzePagamentiHelper.ScriviPagamentiDiPosi(D.Db, 900343, 2026, 10, Righe, ""))
    End Sub

    ' Una fattura nuova, salvata: le righe (descrizione, quantita', prezzo, al 22 %) e una scadenza del totale.
    Private Shared Sub Fattura(F As Form, NDoc As String, Totale As Decimal, ParamArray Righe() As Object)
        Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
        M(F, "ContoInte").Value = "1"
        M(F, "DtDoc").Value = M(F, "Data").Value
        M(F, "NDoc").Value = NDoc
        M(F, "Quadro").Value = "TD01"
        For I = 0 To Righe.Length - 1 Step 3
            RigaFattura(F, Righe(I), Righe(I + 1), Righe(I + 2))
        Next
        Chiama(F, "PNuovaRigaScad_Click", F, EventArgs.Empty)
        M(F, "ImportoScad").Value = Totale
        Chiama(F, "pConfermaRigaScad_Click", F, EventArgs.Empty)
        Chiama(F, "PConferma_Click", F, EventArgs.Empty)
    End Sub

    Friend Shared Sub RigaFattura(F As Form, Descrizione As String, Quantita As Decimal, Prezzo As Decimal)
        Chiama(F, "pNuovaRigaCorpo_Click", F, EventArgs.Empty)
        M(F, "DescrizioneCorpo").Value = Descrizione
        M(F, "QuantitaCorpo").Value = Quantita
        M(F, "PrezzoCorpo").Value = Prezzo
        M(F, "CodIvaCorpo").Value = "22"
        M(F, "ContoCorpo").Value = "4000"
        Chiama(F, "PConfermaRigaCorpo_Click", F, EventArgs.Empty)
    End Sub

    ' Contabilita' > registrazione in blocco mensile dei corrispettivi, registro C1: il nuovo blocco
    ' ha il suo numero di registrazione e si salva con la riga del giorno; la finestra si apre senza
    ' dire l'anno non esistente e la griglia dei movimenti ha la colonna DATA per cui si ordina.
    <Fact>
    Public Sub Corrispettivi_NuovoBlocco_SalvatoColSuoNumero()
        D.Messaggi.Clear()
        Using F As New TalreDor.RegistrazioneCorrispettivi
            F.Show()
            M(F, "RIvaX").Value = "C1"
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "Mese").Value = "03"
            Chiama(F, "pNuovaRiga_Click", F, EventArgs.Empty)
            M(F, "CodIva").Value = "22"
            M(F, "TotLordo").Value = 122
            M(F, "ImportoR1").Value = 122
            Chiama(F, "PConfermaRiga_Click", F, EventArgs.Empty)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(D.Db, "select * from MovIva where DtCorrisp='2026-03-01'")
        Assert.False(Rs.NoMatch)
        Assert.Equal("C1 1 122", D.Db.RicTabN("Articoli", "Riva", "Articolo", Rs.Field("Articolo").Value) & " " & D.Db.RicTabN("Articoli", "NProt", "Articolo", Rs.Field("Articolo").Value) & " " & CDec(Rs.Field("TotLordo").Value).ToString("0.##"))
        Rs.Dispose()
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Su RT") Or T.StartsWith("Anno"))
    End Sub

    ' Cespiti > Categorie cespiti: un codice che non c'e' non si apre, poi Nuovo ne salva uno.
    <Fact>
    Public Sub CategorieCespiti_NonTrovata_PoiNuovaSalvata()
        Using F As New TalreDor.zCategorieCespiti
            F.Show()
            M(F, "Rt1").Value = "ZZZ"
            Chiama(F, "PApri_Click", F, EventArgs.Empty)
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "Cod").Value = "ZZZ"
            M(F, "Descrizione").Value = "Arredi"
            M(F, "Perc").Value = 12
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Assert.Contains("CATEGORIA CESPITI non esistente", D.Messaggi)
        Assert.Equal("Arredi", D.Db.RicTabN("CategorieCespiti", "Descrizione", "Cod", "ZZZ"))
    End Sub

    ' Contabilita' > inserimento manuale saldi apertura: la partita attiva di 150 del cliente diventa
    ' 150 in dare sul cliente e 150 in avere sulla contropartita (la finestra si apre senza dire
    ' l'anno non esistente, e chiusa sulla prima pagina rilascia la connessione).
    <Fact>
    Public Sub SaldiApertura_PartitaAttiva_MovimentiConGliImporti()
        D.Messaggi.Clear()
        Using F As New TalreDor.RegistrazManualeScadenze
            F.Show()
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "ContoInte").Value = "1"
            M(F, "Contropartita").Value = "1900"
            M(F, "NDoc").Value = "A1"
            Chiama(F, "PNuovaRigaScad_Click", F, EventArgs.Empty)
            M(F, "ImportoScad").Value = 150
            Chiama(F, "pConfermaRigaScad_Click", F, EventArgs.Empty)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
            Assert.False(M(F, "db").Aperto)
        End Using
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(D.Db, "select * from Movimenti where Articolo=" & D.Db.RicTabN("Articoli", "Articolo", "CausaleArt", "APE") & " order by Posi")
        Dim Righe As New List(Of String)
        Do Until Rs.NoMatch
            Righe.Add(Rs.Field("Cfp").Value & Rs.Field("Conto").Value & " " & CDec(Rs.Field("ImpoDare").Value).ToString("0.##") & " " & CDec(Rs.Field("ImpoAvere").Value).ToString("0.##"))
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Assert.Equal({"C1 150 0", "P1900 0 150"}, Righe)
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Anno"))
    End Sub

    ' Impostazioni > Modifica intestazione documenti emessi: nella ditta con le immagini su file si
    ' vede IntestazioneDocumenti.jpg della cartella; portate le immagini nel data base, l'intestazione
    ' creata e caricata si rilegge e si vede.
    <Fact>
    Public Sub Intestazione_CreataCaricataEVista()
        File.Copy(Path.Combine(Path.GetDirectoryName(Programma.Location), "IntestazioneDocumenti.jpg"), Path.Combine(D.Archivi, D.Nome & ".DIT", "IntestazioneDocumenti.jpg"), True)
        Using F As New TalreDor.ImpostazioniVarie
            F.Show()
            Assert.NotNull(M(F, "P1").Image)
            F.Close()
        End Using
        Chiama(Programma.GetType("TalreDor.FunzioniComuni"), "AggiornaByteImmagini", D.Db)
        Using F As New TalreDor.ImpostazioniVarie
            F.Show()
            M(F, "McTab1").ActivatePage(3)
            M(F, "DatiDittaIntXX").Value = "Ditta Esempio Srl"
            Chiama(F, "pCreaImm_Click", F, EventArgs.Empty)
            Chiama(F, "pSalvaImmagineSemplice_Click", F, EventArgs.Empty)
            Assert.Equal("IntestazioneDocumenti1.jpg", M(F, "LabelNomeFile").Text)
            Assert.Equal(2000, M(F, "P2").Image.Width)
            F.Close()
        End Using
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Impossibile trovare"))
    End Sub

    ' Modifica intestazione documenti emessi, salvata, riaperta e salvata ancora: la partita IVA
    ' resta con un solo prefisso IT.
    <Fact>
    Public Sub Intestazione_SalvataDueVolte_PartitaIvaConUnSoloIT()
        D.Db.Execute("delete from INIfile where Sezione='DatiDitta' and Nome='PivaInt'", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('DatiDitta','PivaInt','07654321095')", True)
        For I = 1 To 2
            Using F As New TalreDor.ImpostazioniVarie
                F.Show()
                RispondeSi(F)
                Chiama(F, "PSalvaIntestazDocumenti_Click", F, EventArgs.Empty)
                F.Close()
            End Using
        Next
        Assert.Equal({"IT 07654321095"}, D.Righe("select Valore from INIfile where Sezione='DatiDitta' and Nome='PivaInt'"))
    End Sub

    ' Emissione fatture: la fattura C21 aperta col tipo C31 scelto dice di scegliere il suo tipo
    ' con la sua descrizione, C21 Fattura, non con quella del tipo scelto.
    <Fact>
    Public Sub RegFatture_ApertaConAltroTipo_DiceIlTipoSalvato()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900311, 2019, '2019-06-01', 1, '', 'V1', '', '1', '2019-06-01', 'C', '1')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900311, 2019, 'C21', 1, '')", True)
        Dim Testo As String
        Using F As New TalreDor.RegFatture
            F.Show()
            M(F, "AnnoX").Value = 2019
            M(F, "TipoDocX").Value = "C31"
            Chiama(F, "TipoDocX_Trovato", 0L, "", "")
            M(F, "NprotX").Value = 1
            M(F, "ArticoloX").Value = 900311
            Testo = D.Usa(F, "PApri_Click", 0)
            F.Close()
        End Using
        D.Db.Execute("delete from Fatture where Articolo=900311", True)
        D.Db.Execute("delete from Articoli where Articolo=900311", True)
        Assert.Contains(vbLf & "C21 Fattura", Testo)
    End Sub

    ' Emissione fatture, tipo C21: "Ultimo n.prot." legge il protocollo delle fatture del tipo in
    ' Fatture (in Articoli la fattura del registro V1 ha il tipo documento vuoto), non 0.
    <Fact>
    Public Sub RegFatture_TipoC21_UltimoProtocolloDelleFatture()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900301, 2019, '2019-06-01', 1, '', 'V1', '', '1', '2019-06-01', 'C', '1'), (900302, 2019, '2019-06-02', 2, '', 'V1', '', '2', '2019-06-02', 'C', '1')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900301, 2019, 'C21', 1, ''), (900302, 2019, 'C21', 2, '')", True)
        Dim Testo As String
        Using F As New TalreDor.RegFatture
            F.Show()
            M(F, "AnnoX").Value = 2019
            M(F, "TipoDocX").Value = "C21"
            Chiama(F, "TipoDocX_Trovato", 0L, "", "")
            Testo = M(F, "LabelImpostazioniTipoDoc").zText
            F.Close()
        End Using
        D.Db.Execute("delete from Fatture where Articolo in (900301, 900302)", True)
        D.Db.Execute("delete from Articoli where Articolo in (900301, 900302)", True)
        Assert.Contains("Ultimo n.prot. 2019: 2", Testo)
    End Sub

    ' Ddt C31 per il cliente 1: la destinazione predefinita del fornitore 1, di ugual codice, non
    ' diventa la sua.
    <Fact>
    Public Sub RegFatture_DdtCliente_NonPrendeLaDestinazioneDelFornitore()
        D.Db.Execute("insert into Anagrafiche_R (Cfp, Cod, CodDest, DestPredfDdt, RagSocB) values ('F','1','D9',-1,'Magazzino fornitore')", True)
        Using F As New TalreDor.RegFatture
            F.Show()
            M(F, "TipoDocX").Value = "C31"
            Chiama(F, "TipoDocX_Trovato", 0L, "", "")
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "ContoInte").Value = "1"
            Assert.Equal("", CStr(M(F, "CodDest").Value))
            F.Close()
        End Using
        D.Db.Execute("delete from Anagrafiche_R where CodDest='D9'", True)
    End Sub

    ' Fattura d'acquisto in reverse charge con l'iva differita (ep): dopo l'avviso la riga dell'iva
    ' va al conto iva del registro, non resta senza conto.
    <Fact>
    Public Sub RigheIva_ReverseChargeConIvaDifferita_RigaIvaColConto()
        D.Db.Execute("update RegistriIva set ContoIva='2000' where Cod='A1'", True)
        D.Db.Execute("insert into MovIva (Articolo, Posi, Imponibile, Iva, IvaInd, TotLordo, RevCh) values (900401, 1, 100, 22, 0, 122, -1)", True)
        Dim Iva As New MdbSQL.Recordset, Mov As New MdbSQL.Recordset
        Iva.Open(D.Db, "select * from MovIva where Articolo=900401")
        Mov.Open(D.Db, "select * from Movimenti where Articolo=900401")
        Chiama(Programma.GetType("TalreDor.FunzioniComuni"), "CreaRigheIvaCliFor_Nuovo", "A1", "03", "F", "1", True, "", 0D, "", Mov, Iva, D.Db, 900401L)
        Iva.Dispose()
        Mov.Dispose()
        Dim Conti As String() = D.Righe("select Conto from Movimenti where Articolo=900401 and TipoRiga=4")
        D.Db.Execute("delete from Movimenti where Articolo=900401", True)
        D.Db.Execute("delete from MovIva where Articolo=900401", True)
        Assert.Equal({"2000"}, Conti)
    End Sub
End Class
