Imports Xunit
Imports TalreDor.Tests.Ditta

' Menu Contabilità ed Iva, Servizi fattura elettronica, Cespiti, Contabilità analitica e il report
' della tracciatura ordini: ogni finestra si apre dalla sua voce di menu sulla copia della ditta
' d'esempio; due righe scritte o mostrate, lette, e un errore.
Public Class ContabilitaTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Conti 01.01 Cassa e 04.01 Vendite, il riepilogativo 01.05 dei clienti C001 e C002; tre
    ' registrazioni del 2026: vendita a C001 (100), incasso da C001 (60), vendita a C002 (50).
    ' Una volta sola per la ditta della classe.
    Private Sub Registrazioni()
        If D.Righe("select cod from Anagrafiche where cod='C001'").Any Then Return
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, ContoRiepCF, Conto, Fisso) values ('P','01.01','Cassa','P','',0), ('P','01.05','Clienti','C','',0), " &
                     "('P','04.01','Vendite','P','',0), ('C','C001','Rossi Mario','','01.05',0), ('C','C002','Bianchi Anna','','01.05',0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, CausaleArt) values (800001,2026,'2026-03-10','FV'), (800002,2026,'2026-04-01','IN'), (800003,2026,'2026-05-02','FV')", True)
        D.Db.Execute("insert into Movimenti (Articolo, Posi, Cfp, Conto, ImpoDare, ImpoAvere) values (800001,1,'C','C001',100,0), (800001,2,'P','04.01',0,100), " &
                     "(800002,1,'P','01.01',60,0), (800002,2,'C','C001',0,60), (800003,1,'C','C002',50,0), (800003,2,'P','04.01',0,50)", True)
    End Sub

    ' I versamenti dell'anno scelto; una data dell'anno prima si rifiuta.
    <Fact>
    Public Sub VersamentiIva_SalvaDueVersamenti_RifiutaUnaDataDellAnnoPrima()
        Dim F As Form = Apre("ToolStripMenuItem19_Click", "VersamIva")
        Dim Versa = Function(Data As Date, Importo As Decimal) D.Usa(F, "Nuovo_Click", 0, "Data", Data, "Importo", Importo, "Descrizione", "Iva " & Data.Month, "Conferma_Click", 0)
        Assert.Equal("", Versa(#3/16/2026#, 1200.5D))
        Assert.Equal("", Versa(#4/16/2026#, 800D))
        Assert.Equal("Data antecedente all'anno", Versa(#12/16/2025#, 100D))
        F.Close()
        Assert.Equal({"2026 16/03/2026 00:00:00 1200,50 Iva 3", "2026 16/04/2026 00:00:00 800,00 Iva 4"}, D.Righe("select anno, data, importo, descrizione from VersamIVA order by data"))
    End Sub

    ' Il bilancio di verifica somma i movimenti per conto e per mastro (i clienti nel loro
    ' riepilogativo); le date fuori dall'esercizio si rifiutano.
    <Fact>
    Public Sub BilancioDiVerifica_SaldiDaiMovimenti_RifiutaDateFuoriEsercizio()
        Registrazioni()
        Dim F As Form = Apre("ToolStripMenuItem6_Click", "StBilancioVerifica")
        Assert.Equal("", D.Usa(F, "pStampa_Click", 0))
        Assert.Equal({"01 Attivita 150,00", "01.01 Cassa 60,00", "01.05 Clienti 90,00", "02 Passivita 0", "03 Costi 0", "04 Ricavi -150,00", "04.01 Vendite -150,00"},
                     Anteprima("conto", "descrizione", "Saldo").Where(Function(R) R.StartsWith("0")).OrderBy(Function(R) R))
        Assert.Equal("dalla data 01/12/2025 non compresa nell'esercizio contabile", D.Usa(F, "DaData", #12/1/2025#, "pStampa_Click", 0))
        F.Close()
    End Sub

    ' La situazione dei clienti: saldo di ciascuno dai suoi movimenti.
    <Fact>
    Public Sub SituazioneContabileClienti_SaldoPerCliente_RifiutaDateFuoriEsercizio()
        Registrazioni()
        Dim F As Form = Apre("ToolStripMenuItem5_Click", "StContabileCliFor")
        Assert.Equal("", D.Usa(F, "ConfermaStampa_Click", 0))
        Assert.Equal({"C001 Rossi Mario 100,00 60,00 40,00", "C002 Bianchi Anna 50,00 0,00 50,00"}, Anteprima("conto", "descrizione", "Dare", "Avere", "Saldo"))
        Assert.Equal("alla data 01/01/2027 non compresa nell'esercizio contabile", D.Usa(F, "AaData", #1/1/2027#, "ConfermaStampa_Click", 0))
        F.Close()
    End Sub

    ' Servizi fattura elettronica > impostazioni: i dati del cedente vanno nelle righe DatiDitta;
    ' un'iscrizione REA senza provincia valida chiede conferma e, senza il sì, non salva.
    <Fact>
    Public Sub ImpostazioniFatturaElettronica_ScriveIDatiDitta_AvvisaDelReaErrato()
        D.Db.Execute("insert into Province (Cod, Descrizione) values ('RM','Roma')", True)
        Dim F As Form = Apre("ImpostazioniToolStripMenuItem_Click", "ImpostazioniVarie")
        Dim Dati As Object() = {"PaRagSoc", "Esempio Srl", "PaIndirizzo", "Via Roma 1", "PaCap", "00100", "PaLocalita", "Roma", "PaProv", "RM", "CodFiscDatiTrasm", "01234567890"}
        Assert.Contains("provincia errata", D.Usa(F, Dati.Concat({"IscrizRea", "XX1234", "PSalvaImpostazioni_Click", 0}).ToArray))
        Assert.Empty(D.Righe("select nome from INIFILE where sezione='DatiDitta' and nome='PaRagSoc'"))
        Assert.Equal("impostazioni salvate", D.Usa(F, Dati.Concat({"IscrizRea", "RM123456", "PSalvaImpostazioni_Click", 0}).ToArray))
        Assert.Equal({"CodFiscDatiTrasm 01234567890", "IscrizRea RM123456", "PaCap 00100", "PaIndirizzo Via Roma 1", "PaRagSoc Esempio Srl"},
                     D.Righe("select nome, valore from INIFILE where sezione='DatiDitta' and nome in ('PaRagSoc','PaIndirizzo','PaCap','IscrizRea','CodFiscDatiTrasm') order by nome"))
    End Sub

    ' Un'iscrizione REA di un solo carattere, scritta a metà: il salvataggio avvisa, come per la
    ' provincia errata, e non si ferma con un errore.
    <Fact>
    Public Sub ImpostazioniFatturaElettronica_ReaDiUnCarattere_Avvisa()
        Dim F As Form = Apre("ImpostazioniToolStripMenuItem_Click", "ImpostazioniVarie")
        Assert.Contains("provincia errata", D.Usa(F, "IscrizRea", "R", "PSalvaImpostazioni_Click", 0))
    End Sub

    ' Categorie cespiti e la loro stampa; la percentuale va da 0 a 100.
    <Fact>
    Public Sub CategorieCespiti_SalvaDueCategorieEStampa_RifiutaLaPercentualeOltre100()
        D.Db.Execute("delete from CategorieCespiti where 1=1", True) ' (quelle della ditta d'esempio)
        Dim F As Form = Apre("CategorieCespitiToolStripMenuItem_Click", "zCategorieCespiti")
        Dim Salva = Function(Cod As String, Descrizione As String, Perc As Decimal) D.Usa(F, "PNuovo_Click", 0, "Cod", Cod, "Descrizione", Descrizione, "Perc", Perc, "PConferma_Click", 0)
        Assert.Equal("Salvato CATEGORIA CESPITI F1", Salva("F1", "Fabbricati", 3D))
        Assert.Equal("Salvato CATEGORIA CESPITI M1", Salva("M1", "Macchinari", 15D))
        Assert.Equal("percentuale errata", Salva("X1", "Errata", 120D))
        Assert.Equal({"F1 Fabbricati 3,00", "M1 Macchinari 15,00"}, D.Righe("select cod, descrizione, perc from CategorieCespiti order by cod"))
        D.Usa(F, "PConfermaStCodiva_Click", 0)
        Assert.Equal({"F1 Fabbricati", "M1 Macchinari"}, Anteprima("conto", "descrizione").Where(Function(R) R.Trim <> ""))
        F.Close()
    End Sub

    ' "Importa Categorie Cespiti da DittaEsempio" (la ditta d'esempio di questa versione, sul sostituto):
    ' le sue categorie prendono il posto di quelle della ditta.
    <Fact>
    Public Sub CategorieCespiti_ImportaDaDittaEsempio_PrendeLeSue()
        Ripristina("DittaEsempio.DIT", "Backup.bak", "JalroRen", IO.Path.Combine(D.Archivi, "DittaEsempio.DIT"))
        D.Db.Execute("delete from CategorieCespiti where 1=1", True)
        D.Db.Execute("insert into CategorieCespiti (Cod, Descrizione, Perc, Fisso) values ('ZZ','Da togliere',1,0)", True)
        Dim F As Form = Apre("CategorieCespitiToolStripMenuItem_Click", "zCategorieCespiti")
        RispondeSi(F)
        Assert.EndsWith("Importazione eseguita", D.Usa(F, "ImportaCategorieCespiti_Click", 0))
        F.Close()
        Assert.Equal({"01 Fabbricati 3,00 1,50", "07 Autovetture 25,00 12,50"}, D.Righe("select cod, descrizione, perc, perc1 from CategorieCespiti where cod in ('01','07','ZZ') order by cod"))
    End Sub

    ' Anagrafica centri di costo: ogni centro va a un cliente (o fornitore, o conto).
    <Fact>
    Public Sub CentriDiCosto_SalvaDueCentri_ChiedeIlCliente()
        Dim F As Form = Apre("AnagraficaCentriDiCostoToolStripMenuItem_Click", "zCommesse")
        Dim Salva = Function(Cod As String, Descrizione As String, Conto As String) D.Usa(F, "PNuovo_Click", 0, "Cod", Cod, "Descrizione", Descrizione, "Conto", Conto, "PConferma_Click", 0)
        Assert.EndsWith("Salvato Codice CR1", Salva("CR1", "Cantiere Roma", "C001"))
        Assert.EndsWith("Salvato Codice CM1", Salva("CM1", "Cantiere Milano", "C002"))
        Assert.StartsWith("E'necessario inserire un Cliente", Salva("CX1", "Senza cliente", ""))
        F.Close()
        Assert.Equal({"CM1 Cantiere Milano C C002", "CR1 Cantiere Roma C C001"}, D.Righe("select cod, descrizione, cfp, conto from CdC order by cod"))
    End Sub

    ' Un anno aggiunto senza i contatori del libro, come lo aggiunge Creazione nuova ditta (la cui
    ' conferma chiude il programma) e, qui, Apertura nuovo anno: Stampa LibroGiornale si apre
    ' sull'anno senza eccezione (il contatore delle righe è un numero) e parte da pagina e riga 1.
    <Fact>
    Public Sub LibroGiornale_AnnoNuovo_SiApreDallaRigaUno()
        Dim F As Form = Apre("AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem_Click", "AnnoEdEercizi")
        Try
            Assert.Equal("anno 2027 APERTO", D.Usa(F, "ConfermaNuovoAnno_Click", 0))
            F = Apre("ToolStripMenuItem21_Click", "StArticoli")
            Assert.Equal("2027 1 1", M(F, "AnnoX").Value & " " & M(F, "NPrimaPag").Value & " " & M(F, "NPrimaRiga").Value)
            F.Close()
        Finally
            D.Db.Execute("delete from anni where anno=2027", True)
            D.Db.Execute("delete from EserciziContabili where dal='2027-01-01'", True)
            D.Db.Execute("update anni set predef=-1 where 1=1", True)
            D.Db.Execute("update EserciziContabili set predef=-1 where 1=1", True)
        End Try
    End Sub

    ' Esercizi contabili: l'unico esercizio, con registrazioni, non si elimina nemmeno col sì.
    <Fact>
    Public Sub EserciziContabili_EliminaLUnicoConRegistrazioni_LoTiene()
        Registrazioni()
        Dim F As Form = Apre("AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem_Click", "AnnoEdEercizi")
        Chiama(F, "GrigliaEsercizi_Trovato", CLng(D.Db.RicTabN("EserciziContabili", "id", "cod", "2026")))
        RispondeSi(F)
        Assert.EndsWith("deve esistere almeno un esercizio contabile", D.Usa(F, "Elimina_Click", 0))
        F.Close()
        Assert.Equal({"2026"}, D.Righe("select cod from EserciziContabili"))
    End Sub

    ' Tracciatura ordini > ddt > fatture: l'albero di un ordine di due righe, la prima evasa dal
    ' ddt 5 e fatturata con la fattura 9, con le righe come le scrive il programma (TipologiaDoc vuota).
    <Fact>
    Public Sub TracciaturaOrdini_AlberoDellOrdine_ChiedeIlTipoDocumento()
        D.Db.Execute("insert into Articoli (Articolo, TipoDoc, Anno, NProt, Est, NDoc, Dt, DtDoc, Cfp, Conto) values (700001,'C40',2026,3,'','3','2026-02-01','2026-02-01','C','C001'), " &
                     "(700002,'C31',2026,5,'','5','2026-02-10','2026-02-10','C','C001'), (700003,'C21',2026,9,'','9','2026-02-28','2026-02-28','C','C001')", True)
        D.Db.Execute("insert into Fatture (Articolo, TipoDoc, NProt, Est, RifCli) values (700001, 'C40', 3, '', ''), (700002, 'C31', 5, '', ''), (700003, 'C21', 9, '', '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, TipoDoc, TipologiaDoc, Posi, Nl, CodiceRiga, Descrizione, Um, Quantita, ArtOrdFat, NlOrdFat, SaldoOrd, ArtDdtFat, NlDdtFat, SaldoDdt) values " &
                     "(700001,'C40','',1,701,'P1','Vite','NR',10,0,0,0,0,0,0), (700001,'C40','',2,702,'P2','Colla','KG',5,0,0,0,0,0,0), " &
                     "(700002,'C31','',1,711,'P1','Vite','NR',10,700001,701,-1,0,0,0), (700003,'C21','',1,721,'P1','Vite','NR',10,0,0,0,700002,711,-1)", True)
        Registrazioni()
        Dim F As Form = Apre("TracciaturaOrdiniDdtFattureToolStripMenuItem_Click", "DocumentiScaricati")
        CType(M(F, "OptSingolo"), RadioButton).Checked = True
        Assert.Equal("", D.Usa(F, "ArticoloX", 700001L, "pConferma_Click", 0))
        Dim Tv As TreeView = M(F, "TV")
        Dim Albero = Function(N As TreeNode) N.Text.Split({vbCr, vbLf}, StringSplitOptions.None)(0).Trim
        Dim Ordine As TreeNode = Tv.Nodes.Cast(Of TreeNode).Single
        Assert.Equal("C40  Nprot. 3 Ndoc. 3 01/02/26", Albero(Ordine))
        Assert.Equal({"P1 Vite", "P2 Colla"}, Ordine.Nodes.Cast(Of TreeNode).Select(Albero))
        Dim Ddt As TreeNode = Ordine.Nodes(0).Nodes.Cast(Of TreeNode).Single
        Assert.Equal("C31  Nprot. 5 Ndoc.5 10/02/26", Albero(Ddt))
        Assert.Equal("C21  Nprot. 9 Ndoc.9 28/02/26", Albero(Ddt.Nodes.Cast(Of TreeNode).Single))
        Assert.Empty(Ordine.Nodes(1).Nodes)
        Assert.Equal("Selezionare un tipo documento", D.Usa(F, "TipoDocX", "", "pConferma_Click", 0))
        F.Close()
    End Sub
End Class
