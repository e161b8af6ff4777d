Imports Xunit
Imports TalreDor.Tests.Ditta

' L'edizione dei lotti, dalle voci del menu "Tracciabilità dei Lotti", sulla copia della
' ditta d'esempio: il prodotto FP05 (FP01 x 2 e FP02 x 1) e i lotti L01 e L02 dei componenti, caricati
' col ddt fornitore F31.
Public Class LottiTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        D.AnnotaFrmMsgBox()
        If D.Db.Esiste("CodiciRiga", "Cod", "FP05") Then Exit Sub
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, Conto, Fisso) values ('P','02.01','Fornitori','Fornitori','F','',0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, IdPaese, Fisso) values ('F','F1','Fornitore Uno','Fornitore Uno','02.01','IT',0)", True)
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, GestLotti, NoMovMag, Fisso) values ('FP01','Componente uno','NR',-1,0,0), ('FP02','Componente due','NR',-1,0,0), ('FP05','Prodotto finito','NR',-1,0,0)", True)
        D.Db.Execute("insert into DB_r (CodPadre, CodFiglio, QuantitaDb, Posi) values ('FP05','FP01',2,10), ('FP05','FP02',1,20)", True)
        D.Db.Execute("insert into Articoli (Articolo, TipoDoc, Anno, NProt, Est, Dt, DtDoc, Cfp, Conto) values (900001,'F31',2026,1,'','2026-03-01','2026-03-01','F','F1')", True)
        D.Db.Execute("insert into Fatture (Articolo, TipoDoc) values (900001,'F31')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, TipoDoc, Posi, Nl, CodiceRiga, Quantita, Prezzo, Importo, Lotto, CS) values (900001,'F31',10,900001,'FP01',20,1.5,30,'L01','C'), (900001,'F31',20,900002,'FP02',10,3,30,'L02','C')", True)
    End Sub

    ' Il nuovo documento P10 della voce "Carico prodotti e scarico componenti e lotti" e la sua
    ' finestra di scarico distinta base, aperta dal pulsante come fa l'utente; Azione lavora su di essa.
    Private Function ScaricoDistintaBase(Azione As Action(Of Form)) As Form
        Dim F As Form = Apre("SubMenuLotti_ScaricoDB_Click", "RegFatture")
        Assert.Equal("P10", M(F, "TipoDocX").Value)
        D.Usa(F, "PNuovo_Click", 0, "ContoInte", "F1", "NDoc", "P1")
        ' Se Conferma non la chiude (riga rifiutata), la finestra si chiude qui e il test fallisce.
        D.Risposte(GetType(TalreDor.FrmScaricoDB)) = Sub(S)
                                                          Azione(S)
                                                          If S.Visible Then S.Close()
                                                      End Sub
        D.Usa(F, "pScaricoDBlotti_Click", 0)
        Return F
    End Function

    ' FP05 x 5 nel lotto FT001, coi componenti scaricati in automatico dai loro lotti: la riga di
    ' carico (C, lotto FT001) e le righe di scarico (S) legate al lotto da cui scaricano. Con CS 'S' sul
    ' tipo P10 il carico era controllato come uno scarico senza lotto e non entrava.
    <Fact>
    Public Sub ScaricoDistintaBase_CaricaIlProdottoEScaricaIComponentiDaiLotti()
        Dim F As Form = ScaricoDistintaBase(Sub(S) D.Usa(S, "CodiceConDB", "FP05", "Quantita", 5D, "LottoInEntrata", "FT001",
                                                        "pProcedo_Click", 0, "pScaricoAutomatico_Click", 0, "Pconferma_Click", 0))
        Assert.DoesNotContain(D.Messaggi, Function(T) T.Contains("non puo essere"))
        D.Usa(F, "PConferma_Click", 0)
        F.Close()
        Assert.Equal({"FP05 C FT001 5,00000 0 0", "FP01 S  10,00000 900001 900001", "FP02 S  5,00000 900001 900002"},
                     D.Righe("select CodiceRiga, CS, Lotto, Quantita, ArtLottoScar, NlLottoScar from Fatture_R where TipoDoc='P10' and CodiceRiga<>'' order by Posi"))
        Assert.Empty(D.Errori)
    End Sub

    ' FP06 x 8, con FP03 in due posizioni della distinta e il solo lotto L03 di FP03 che ne tiene 10: lo
    ' scarico automatico ne prende 8 per la prima posizione e i 2 rimasti per la seconda. Prendeva 8 e 8
    ' dallo stesso lotto, oltre quanto tiene.
    <Fact>
    Public Sub ScaricoAutomatico_StessoComponenteInDuePosizioni_NonSuperaIlLotto()
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, GestLotti, NoMovMag, Fisso) values ('FP03','Componente tre','NR',-1,0,0), ('FP06','Prodotto doppio','NR',-1,0,0)", True)
        D.Db.Execute("insert into DB_r (CodPadre, CodFiglio, QuantitaDb, Posi) values ('FP06','FP03',1,10), ('FP06','FP03',1,20)", True)
        D.Db.Execute("insert into Fatture_R (Articolo, TipoDoc, Posi, Nl, CodiceRiga, Quantita, Prezzo, Importo, Lotto, CS) values (900001,'F31',30,900003,'FP03',10,1,10,'L03','C')", True)
        Dim Scelti As Decimal() = Nothing
        Dim F As Form = ScaricoDistintaBase(Sub(S)
                                                D.Usa(S, "CodiceConDB", "FP06", "Quantita", 8D, "LottoInEntrata", "FT002", "pProcedo_Click", 0, "pScaricoAutomatico_Click", 0)
                                                Scelti = CType(M(M(S, "GrigliaLottiSelezionati"), "G1"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(R) CDec(R.Cells("NuovoScarico").Value)).ToArray
                                                D.Usa(S, "PChiudi_Click", 0)
                                            End Sub)
        F.Close()
        Assert.Equal({8D, 2D}, Scelti)
    End Sub

    ' La finestra di scarico distinta base si apre con la sua misura: Conferma e chiudi, in fondo,
    ' stanno dentro di essa (sotto Mono la scala del font la riduceva a 581 punti di altezza su 629).
    <Fact>
    Public Sub ScaricoDistintaBase_ConfermaEChiudiStannoNellaFinestra()
        Dim Fuori As New List(Of String)
        Dim F As Form = ScaricoDistintaBase(Sub(S)
                                                For Each P As Control In {M(S, "Pconferma"), M(S, "PChiudi")}
                                                    If Not S.ClientRectangle.Contains(S.RectangleToClient(P.RectangleToScreen(P.ClientRectangle))) Then Fuori.Add(P.Text)
                                                Next
                                                D.Usa(S, "PChiudi_Click", 0)
                                            End Sub)
        F.Close()
        Assert.Empty(Fuori)
    End Sub

    ' Report > Elenco prodotti, dati anagrafici, sulla griglia: "filtra testo contenuto" con "uno"
    ' lascia la sola riga di FP01 (le colonne della griglia hanno nomi con lo spazio, come "Codice
    ' Iva") e Invio la apre nel dettaglio movimenti. Il filtro dava errore di sintassi a ogni tasto, e
    ' sotto Mono il tasto seguente nel messaggio chiudeva il programma.
    <Fact>
    Public Sub ElencoProdotti_FiltraTestoEInvio_ApreLaRigaTrovata()
        Dim F As Form = Apre("ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem_Click", "ElencoProdotti")
        CType(M(F, "OptDatiAnagrafici"), RadioButton).Checked = True
        D.Usa(F, "pVisualizzaSuGrigliaNew_Click", 0)
        Dim V As Form = Application.OpenForms.OfType(Of TalreDor.VisGriglia).Single
        Dim G As BrariZa.GrigliaX = M(V, "GrigliaMov")
        Chiama(V, "Button1_Click_1", V, EventArgs.Empty)
        Dim Filtro As TextBox = M(G, "Tfiltra")
        D.Messaggi.Clear()
        Filtro.Text = "uno"
        Assert.Empty(D.Messaggi)
        Assert.Equal({"FP01"}, CType(M(G, "G1"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("Codice").Value))
        Chiama(G, "ProcessKeyPreview", Message.Create(Filtro.Handle, 256, New IntPtr(13), IntPtr.Zero))
        Assert.Equal("FP01", M(Application.OpenForms.OfType(Of TalreDor.MovimentiPerProdotto).Single, "DaProdotto").Value)
        Assert.Empty(D.Errori)
    End Sub

    ' Anagrafica prodotti, distinta base di FP05, valorizzazione, sulla griglia: "filtra testo
    ' contenuto" con "Componente" lascia FP01 e FP02, e Invio sulla griglia (dopo una freccia dal
    ' filtro) non chiude il programma. La prima cella, il livello 0 di FP05 mostrato vuoto, si apriva
    ' in modifica e non si rileggeva: il filtro la lasciava corrente fuori dalle righe, e Invio dava
    ' ArgumentOutOfRangeException in OnCellLeave, fuori da ogni gestore.
    <Fact>
    Public Sub DistintaBaseValorizzata_FiltraTestoEInvioSullaGriglia_Resta()
        Dim F As Form = Apre("SubMenuLotti_AnagraficaProdotti_Click", "zCodiciRiga")
        D.Usa(F, "Rt1", "FP05", "PApri_Click", 0, "pValorizzazione2_Click", 0)
        Dim V As Form = Application.OpenForms.OfType(Of TalreDor.VisGriglia).Single
        Dim G As BrariZa.GrigliaX = M(V, "GrigliaMov")
        Chiama(V, "Button1_Click_1", V, EventArgs.Empty)
        CType(M(G, "Tfiltra"), TextBox).Text = "Componente"
        Dim G1 As DataGridView = M(G, "G1")
        Chiama(G1, "ProcessKeyMessage", Message.Create(G1.Handle, 256, New IntPtr(13), IntPtr.Zero))
        Assert.Equal({"FP01", "FP02"}, G1.Rows.Cast(Of DataGridViewRow).Select(Function(R) Trim(R.Cells("Codice").Value)))
        V.Close()
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

End Class
