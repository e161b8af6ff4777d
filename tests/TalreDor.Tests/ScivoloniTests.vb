Imports System.IO
Imports System.Reflection
Imports Xunit
Imports TalreDor.Tests.Ditta

' I lavori dalle finestre aperte dal menu, sulla copia della ditta d'esempio: la
' riga eliminata da una fattura salvata, il file xml scaricato dalla griglia, la fattura ricevuta
' scelta nel browser e registrata, il ddt dall'ordine cliente di due righe. Il costruttore mette
' nella copia il piano dei conti, il cliente, i prodotti, i dati della ditta e dei registri.
Public Class ScivoloniTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta
    Const Tutti As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Sub New(D As Ditta)
        Me.D = D
        D.AnnotaFrmMsgBox()
        If D.Db.Esiste("Anagrafiche", "Cod", "04.001") Then Exit Sub
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, Fisso) values ('P','01.001','Clienti','Clienti','C',0), ('P','02.001','Fornitori','Fornitori','F',0), ('P','01.002','Iva','Iva','P',0), ('P','04.001','Ricavi vendite','Ricavi vendite','P',0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, PIva, CodFisc, Indirizzo, Cap, Localita, Prov, IdPaese, CodDestFatXml, Conto, Fisso) values ('C','1','Rossi Srl','Rossi Srl','01234567897','01234567897','Via Roma 1','10100','Torino','TO','IT','0000000','01.001',0)", True)
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, UM, Prezzo, ContropFatture, CodIvaFatture) values ('B2P01','Prodotto uno','pz',10,'04.001','22'), ('B2P02','Prodotto due','pz',5,'04.001','22')", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FV','Fattura vendita',0), ('FA','Fattura acquisto',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='01.002', CausaleArt='FV' where Cod='V1'", True)
        D.Db.Execute("update RegistriIva set ContoIva='01.002', CausaleArt='FA' where Cod='3'", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('DatiDitta','PaRagSoc','Ditta Esempio Srl'), ('DatiDitta','PaIndirizzo','Via Po 2'), ('DatiDitta','PaCap','10121'), ('DatiDitta','PaLocalita','Torino'), ('DatiDitta','PaProv','TO'), ('DatiDitta','PaNazioneCed','IT'), ('DatiDitta','piva','07654321095'), ('DatiDitta','codfisc','07654321095'), ('DatiDitta','codfiscdatitrasm','07654321095'), ('DatiDitta','RegimeFiscale','RF01'), ('ImpostazioniVarie','CodificaAutoCliFor','1'), ('ImpostazioniVarie','CodificaAutoCliForLunCod','3')", True)
    End Sub

    ' Un documento nuovo del tipo dato al cliente 1, col numero uguale al tipo.
    Private Sub Nuovo(F As Form, Tipo As String)
        D.Usa(F, "TipoDocX", Tipo)
        Chiama(F, "TipoDocX_Trovato", 0L, "", "")
        D.Usa(F, "PNuovo_Click", 0, "ContoInte", "1", "NDoc", Tipo)
    End Sub

    ' Emissione fatture: una fattura di tre righe salvata, riaperta, perde la riga eliminata; le
    ' altre restano, e il totale e l'iva salvati sono quelli delle due rimaste.
    <Fact>
    Public Sub Fattura_RigaEliminata_LeAltreEITotaliRestano()
        Dim F As Form = Apre("EmissioneFattureToolStripMenuItem1_Click", "RegFatture")
        Nuovo(F, "C21")
        D.Usa(F, "DtDoc", M(F, "Data").Value, "Quadro", "TD01")
        For Each R In {({"Carta", 2D, 10D}), ({"Trasporto", 1D, 15D}), ({"Imballo", 1D, 5D})}
            D.Usa(F, "pNuovaRigaCorpo_Click", 0, "DescrizioneCorpo", R(0), "QuantitaCorpo", R(1), "PrezzoCorpo", R(2), "CodIvaCorpo", "22", "ContoCorpo", "04.001", "PConfermaRigaCorpo_Click", 0)
        Next
        D.Usa(F, "PNuovaRigaScad_Click", 0, "ImportoScad", 48.8D, "pConfermaRigaScad_Click", 0, "PConferma_Click", 0, "PApri_Click", 0)
        Dim Articolo As Long = D.Db.RicTabN("Fatture_R", "Articolo", "Descrizione", "Trasporto")
        Chiama(F, "GrigliaRighecorpo_Trovato", CLng(D.Db.RicTabN("Fatture_R", "ID", "Descrizione", "Trasporto")))
        Chiama(F, "PEliminaRigaCorpo_Click_1", F, EventArgs.Empty)
        Chiama(F, "GrigliaRigheScad_Trovato1", CLng(D.Db.RicTabN("Scadenze", "ID", "Articolo", Articolo)))
        D.Usa(F, "ImportoScad", 30.5D, "pConfermaRigaScad_Click", 0, "PConferma_Click", 0)
        F.Close()
        Assert.Equal({"Carta 20,00", "Imballo 5,00"}, D.Righe("select Descrizione, Importo from Fatture_R where Articolo=" & Articolo & " order by Posi"))
        Assert.Equal({"30,50 25,00 5,50"}, D.Righe("select A.TotDaPagare, I.Imponibile, I.Iva from Articoli A join MovIva I on I.Articolo=A.Articolo where A.Articolo=" & Articolo))
        Assert.Empty(D.Errori)
    End Sub

    ' Servizi fattura elettronica > Scarica files xml: il doppio clic su una fattura della griglia
    ' copia il suo file (nomefilexml, nella cartella delle fatture attive) nella cartella scelta.
    <Fact>
    Public Sub ScaricaFilesXml_UnaFatturaDallaGriglia_IlSuoFileNellaCartella()
        Dim Nome As String = "C21_F9_01-12-26_IT01234567897_00999.XML"
        Dim Attive As String = Path.Combine(D.Archivi, D.Nome & ".DIT", "FattureElettroniche", "Attive")
        Dim Cartella As String = Path.Combine(D.Archivi, "Scaricati")
        Directory.CreateDirectory(Attive)
        Directory.CreateDirectory(Cartella)
        File.WriteAllText(Path.Combine(Attive, Nome), "<p:FatturaElettronica/>")
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NomeFileXml, Cfp, Conto) values (900901, 2026, '2026-12-01', 9, '', 'V1', '" & Nome & "', 'C', '1')", True)
        D.ScegliCartella(Cartella)
        Dim F As Form = Apre("ScaricaFilesXmlToolStripMenuItem_Click", "ScaricaFattXml")
        D.Usa(F, "Riva", "V1", "DaData", #12/1/2026#, "AaData", #12/31/2026#, "Visualizza_Click", 0)
        Dim G As DataGridView = M(M(F, "GrigliaFatture"), "G1")
        D.Messaggi.Clear()
        Chiama(F, "GrigliaFatture_Trovato", CLng(G.Rows(0).Cells("ID").Value))
        F.Close()
        Assert.Contains("file scaricato nella cartella " & Cartella, D.Messaggi)
        Assert.Equal("<p:FatturaElettronica/>", File.ReadAllText(Path.Combine(Cartella, Nome)))
    End Sub

    ' Registrazioni IVA, registro acquisti 3 > Importazione fattura elettronica con "Scegli file
    ' xml": nel browser la fattura ricevuta (due righe al 22% da un fornitore) si sceglie nella
    ' cartella Passive della ditta (senza l'avviso della cartella diversa), poi la registrazione si
    ' salva col fornitore nuovo e la sua riga iva.
    <Fact>
    Public Sub FatturaRicevuta_SceltaNelBrowser_Registrata()
        Dim Nome As String = "IT02468135799_A0001.xml"
        Dim Passive As String = Path.Combine(D.Archivi, D.Nome & ".DIT", "FattureElettroniche", "Passive")
        Directory.CreateDirectory(Passive)
        File.Copy(Path.Combine(Path.GetDirectoryName(Programma.Location), Nome), Path.Combine(Passive, Nome), True)
        Dim Scelto As String = ""
        D.Risposte(GetType(FrontendXml.frmExplorer)) =
            Sub(X)
                Dim Grd As DataGridView = M(X, "grd")
                Grd.Rows.Cast(Of DataGridViewRow).First(Function(R) R.Cells("fi_nome").Value = Nome).Selected = True
                Scelto = M(X, "txtNomeFile").Text
                CType(M(X, "btnOpen"), Button).PerformClick()
                If Not CType(X, FrontendXml.frmExplorer).Accepted Then X.Close()
            End Sub
        Dim F As Form = Apre("RegistrazioniIVAfattureCorrispettiviToolStripMenuItem_Click", "RegistrazioniIva")
        D.Usa(F, "AnnoX", 2026)
        Chiama(M(F, "AnnoX"), "TrovaRecord", False)
        D.Usa(F, "RIvaX", "3")
        Chiama(M(F, "RIvaX"), "TrovaRecord", False)
        Dim Detto As String = D.Usa(F, "PNuovoDaXml_Click", 0, "PConferma_Click", 0)
        Assert.DoesNotContain("L'importazione da una cartella diversa", Detto)
        Assert.Contains("viene impostato il conto 01.001(", Detto)
        F.Close()
        Assert.Equal(Nome, Scelto)
        Assert.Equal({"F 001 Verdi Forniture Srl 02468135799"}, D.Righe("select Cfp, Cod, RagSoc1, PIva from Anagrafiche where Cfp='F'"))
        Assert.Equal({"3 77/B F 001 183,00"}, D.Righe("select Riva, NDoc, Cfp, Conto, TotDaPagare from Articoli where NomeFileXml='" & Nome & "'"))
        Assert.Equal({"22 150,00 33,00"}, D.Righe("select I.CodIva, I.Imponibile, I.Iva from MovIva I join Articoli A on A.Articolo=I.Articolo where A.NomeFileXml='" & Nome & "'"))
    End Sub

    ' Emissione fatture, ddt dall'ordine cliente di due righe scelto intero: il ddt ha entrambe le
    ' righe, e il doppio clic sull'ultima apre proprio quella.
    <Fact>
    Public Sub Ddt_DaOrdineDiDueRighe_HaEntrambeLeRighe()
        Dim F As Form = Apre("EmissioneFattureToolStripMenuItem1_Click", "RegFatture")
        Nuovo(F, "C40")
        For Each R In {({"B2P01", 30D}), ({"B2P02", 12D})}
            D.Usa(F, "pNuovaRigaCorpo_Click", 0, "CodiceRigaCorpo", R(0))
            Chiama(M(F, "CodiceRigaCorpo"), "TrovaRecord", False)
            D.Usa(F, "QuantitaCorpo", R(1), "PConfermaRigaCorpo_Click", 0)
        Next
        D.Usa(F, "PConferma_Click", 0)
        Nuovo(F, "C31")
        ' Il documento scelto col doppio clic (tutte le sue righe), poi la conferma.
        D.Risposte(GetType(TalreDor.FrmSelezioneBolleNuovo3)) =
            Sub(S)
                Chiama(S, "GrigliaDocumenti_Trovato", CLng(M(M(S, "GrigliaDocumenti"), "G1").Rows(0).Cells("ID").Value))
                Chiama(S, "Pconferma_Click", S, EventArgs.Empty)
            End Sub
        D.Usa(F, "PSelezioneDocumentiDaScaricare_Click", 0)
        Dim G As DataGridView = M(M(F, "GrigliaRigheCorpo"), "G1")
        Dim Codici = G.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells("CodiceRiga").Value)).ToArray
        ' Il clic del mouse sull'ultima riga, poi il doppio clic della griglia.
        Dim Cella As Drawing.Rectangle = G.GetCellDisplayRectangle(G.Columns("CodiceRiga").Index, G.Rows.Count - 1, False)
        Dim Mouse As New MouseEventArgs(MouseButtons.Left, 1, Cella.X + 5, Cella.Y + 5, 0)
        GetType(DataGridView).GetMethod("OnMouseDown", Tutti).Invoke(G, {Mouse})
        GetType(DataGridView).GetMethod("OnMouseUp", Tutti).Invoke(G, {Mouse})
        Chiama(M(F, "GrigliaRigheCorpo"), "G1_CellMouseDoubleClick", G, New DataGridViewCellMouseEventArgs(G.Columns("CodiceRiga").Index, G.Rows.Count - 1, 5, 5, Mouse))
        Dim Aperta As String = M(F, "CodiceRigaCorpo").Value
        D.Usa(F, "pChiudiRiga_Click", 0, "PConferma_Click", 0)
        F.Close()
        Assert.Equal({"", "B2P01", "B2P02"}, Codici)
        Assert.Equal("B2P02", Aperta)
        Assert.Equal({"B2P01 30,00000", "B2P02 12,00000"}, D.Righe("select R.CodiceRiga, R.Quantita from Fatture_R R join Articoli A on A.Articolo=R.Articolo where A.NDoc='C31' and R.CodiceRiga<>'' order by R.Posi"))
        Assert.Empty(D.Errori)
    End Sub
End Class
