Imports System.Drawing
Imports Xunit
Imports TalreDor.Tests.Ditta

' Menu Anagrafiche e tabelle, e il pannello sinistro di Start: ogni finestra si apre dalla sua voce
' di menu sulla copia della ditta d'esempio; due schede salvate, lette dalla ditta, e un errore.
Public Class AnagraficheTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Nuovo, i campi (nome, valore, ...; un nome in _Click è il pulsante di una riga) e Conferma,
    ' come l'utente: i messaggi mostrati.
    Private Function Salva(F As Form, ParamArray Campi() As Object) As String
        Return D.Usa(F, New Object() {"PNuovo_Click", 0}.Concat(Campi).Concat({"PConferma_Click", 0}).ToArray)
    End Function

    ' Vettori, aspetto esteriore dei beni, causali trasporto: codice e descrizione; il doppione no.
    <Theory>
    <InlineData("ToolStripMenuItem29_Click", "zVettori", "WVettori", "Vettore")>
    <InlineData("ToolStripMenuItem30_Click", "zAspetto", "WAspetto", "Aspetto esteriore dei beni")>
    <InlineData("ToolStripMenuItem31_Click", "zCauTrasp", "WCauTrasp", "CAUSALE TRASPORTO")>
    Public Sub TabellePerDdt_SalvanoDueCodici_RifiutanoIlDoppione(Voce As String, Finestra As String, Tabella As String, Scritta As String)
        Dim F As Form = Apre(Voce, Finestra)
        Assert.Equal("Salvato " & Scritta & " T1", Salva(F, "Cod", "T1", "Descrizione", "Primo"))
        Assert.Equal("Salvato " & Scritta & " T2", Salva(F, "Cod", "T2", "Descrizione", "Secondo"))
        Assert.Equal("E' stato inserito un codice già esistente", Salva(F, "Cod", "T1", "Descrizione", "Doppione"))
        F.Close()
        Assert.Equal({"T1 Primo", "T2 Secondo"}, D.Righe("select cod, descrizione from " & Tabella & " order by cod"))
    End Sub

    ' Il tipo scelto per il mastro passa ai conti che stanno sotto il suo codice.
    <Fact>
    Public Sub Mastri_SalvaIlTipoAncheSuiConti_RifiutaIlPunto()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, PatrEcon, ContoRiepCF, Fisso) values ('P','05.001','Fitti attivi','','P',0)", True)
        Dim F As Form = Apre("ToolStripMenuItem18_Click", "zMastri")
        Assert.Equal("Salvato CODICE MASTRO 05", Salva(F, "Cod", "05", "Descrizione", "Altri ricavi", "PatrEcon", "E"))
        Assert.Equal("Salvato CODICE MASTRO 06", Salva(F, "Cod", "06", "Descrizione", "Conti d'ordine", "PatrEcon", "P"))
        Assert.Equal("Non è consentito inserire il punto nel codice", Salva(F, "Cod", "07.1", "Descrizione", "Errato", "PatrEcon", "P"))
        F.Close()
        Assert.Equal({"05 Altri ricavi E", "06 Conti d'ordine P"}, D.Righe("select cod, descrizione, patrecon from Mastri where cod>'04' order by cod"))
        Assert.Equal({"E"}, D.Righe("select patrecon from Anagrafiche where cod='05.001'"))
    End Sub

    ' Un conto bancario appartiene a una sola banca (l'Iban si controlla sulla tabella delle nazioni).
    <Fact>
    Public Sub Banche_SalvaDueBanche_RifiutaIlContoDiUnAltra()
        D.Db.Execute("insert into Nazioni (Cod, Descrizione) values ('IT','Italia')", True)
        Dim F As Form = Apre("BancheToolStripMenuItem_Click", "zBanche")
        Assert.Equal("Salvato CODICE BANCA B1", Salva(F, "Cod", "B1", "Descrizione", "Banca Uno", "Conto", "01.010", "Iban", "IT60X0542811101000000123456"))
        Assert.Equal("Salvato CODICE BANCA B2", Salva(F, "Cod", "B2", "Descrizione", "Banca Due", "Conto", "01.020", "Iban", "IT45U0306909606100000000001"))
        Assert.Equal("Esiste già la banca B1 con indicato il conto 01.010", Salva(F, "Cod", "B3", "Descrizione", "Banca Tre", "Conto", "01.010", "Iban", "IT60X0542811101000000123456"))
        F.Close()
        Assert.Equal({"B1 Banca Uno 01.010 IT60X0542811101000000123456", "B2 Banca Due 01.020 IT45U0306909606100000000001"}, D.Righe("select cod, descrizione, conto, iban from Banche order by cod"))
    End Sub

    ' Agenti: codice, nome e provvigione; il doppione no.
    <Fact>
    Public Sub Agenti_SalvaDueAgenti_RifiutaIlDoppione()
        Dim F As Form = Apre("ToolStripMenuItem33_Click", "zAgenti")
        Assert.Equal("Salvato Agenti A1", Salva(F, "Cod", "A1", "Nome", "Rossi Mario", "Provv", 5D))
        Assert.Equal("Salvato Agenti A2", Salva(F, "Cod", "A2", "Nome", "Bianchi Anna", "Provv", 3.5D))
        Assert.Equal("E' stato inserito un codice già esistente", Salva(F, "Cod", "A1", "Nome", "Verdi Luca"))
        F.Close()
        Assert.Equal({"A1 Rossi Mario 5,00", "A2 Bianchi Anna 3,50"}, D.Righe("select cod, nome, provv from WAgenti order by cod"))
    End Sub

    ' Il conto in dare della causale deve esistere fra i clienti.
    <Fact>
    Public Sub CausaliContabili_SalvaDueCausali_RifiutaUnContoInesistente()
        Dim F As Form = Apre("ToolStripMenuItem25_Click", "zCausaliArticoli")
        Assert.Equal("Salvato CAUSALE CONTABILE V01", Salva(F, "Cod", "V01", "Descrizione", "Vendite", "CfpD", "C"))
        Assert.Equal("Salvato CAUSALE CONTABILE A01", Salva(F, "Cod", "A01", "Descrizione", "Acquisti", "CfpA", "F"))
        Assert.EndsWith("999 non esistente", Salva(F, "Cod", "V02", "Descrizione", "Incassi", "CfpD", "C", "ContoD", "999"))
        F.Close()
        Assert.Equal({"A01 Acquisti P F", "V01 Vendite C P"}, D.Righe("select cod, descrizione, cfpd, cfpa from CausaliArt where cod not like 'APE%' order by cod"))
    End Sub

    ' Ogni rigo della dichiarazione IVA collega i suoi codici iva per tipo di registro.
    <Fact>
    Public Sub CollegamentiDichiarazioneIva_SalvaDueRighiCoiCollegamenti_ChiedeIlRegistro()
        Dim F As Form = Apre("CollegamentiIvaAnnualeToolStripMenuItem_Click", "zRighi")
        Dim Collega = Function(TipoRiva As String, CodIva As String) New Object() {"pNuovaRigaX_Click", 0, "TipoRiva", TipoRiva, "CodIva", CodIva, "PConfermaRigaX_Click", 0}
        Assert.Equal("Salvato Rigo iva annuale 2026 VE20", Salva(F, New Object() {"Cod", "VE20", "Descrizione", "Imponibile 22%"}.Concat(Collega("01", "22")).Concat(Collega("03", "22")).ToArray))
        Assert.Equal("Salvato Rigo iva annuale 2026 VE21", Salva(F, New Object() {"Cod", "VE21", "Descrizione", "Imponibile 10%"}.Concat(Collega("01", "10")).ToArray))
        Assert.StartsWith("Inserire tipo registro iva", Salva(F, New Object() {"Cod", "VE22"}.Concat(Collega("", "4")).ToArray))
        F.Close()
        Assert.Equal({"VE20 Imponibile 22% 2026", "VE21 Imponibile 10% 2026"}, D.Righe("select cod, descrizione, anno from Righi order by cod"))
        Assert.Equal({"VE20 1 01 22", "VE20 2 03 22", "VE21 1 01 10"}, D.Righe("select cod, posi, tiporiva, codiva from Righi_R order by cod, posi"))
    End Sub

    ' Duplica righi: i righi del 2030 passano al 2031 con le spunte d'imponibile e d'imposta.
    <Fact>
    Public Sub CollegamentiDichiarazioneIva_DuplicaLAnno_CopiaLeSpunte()
        D.Db.Execute("insert into Anni (Anno, predef) values (2030, 0), (2031, 0)", True)
        D.Db.Execute("insert into Righi (Anno, Cod, Descrizione, Tipo, Fisso, CkImponibile, CkIva, CkImponibileInd, CkIvaInd) values (2030, 'DU1', 'Da duplicare', '', 0, -1, 0, 0, -1)", True)
        Dim F As Form = Apre("CollegamentiIvaAnnualeToolStripMenuItem_Click", "zRighi")
        M(F, "AnnoX").Value = 2031
        RispondeSi(F)
        D.Usa(F, "pDuplica_Click", 0)
        F.Close()
        Dim Copiati = D.Righe("select anno from Righi where cod='DU1' and CkImponibile<>0 and CkIva=0 and CkImponibileInd=0 and CkIvaInd<>0 order by anno")
        D.Db.Execute("delete from Righi where cod='DU1'", True) ' l'altro test di zRighi legge tutti i righi
        Assert.Equal({"2030", "2031"}, Copiati)
    End Sub

    ' Il codice iva predefinito per l'importazione delle fatture xml emesse è uno per aliquota e
    ' natura: il 22 che lo è si risalva, un altro codice al 22% si rifiuta.
    <Fact>
    Public Sub CodiciIva_PredefinitoPerImportXml_UnoPerAliquota()
        D.Db.Execute("update CodiciIva set PredefPerImportXml=-1 where cod='22'", True)
        Dim F As Form = Apre("ToolStripMenuItem26_Click", "zCodiciIva")
        Assert.Equal("Salvato CODICE IVA 22", D.Usa(F, "Rt1", "22", "PApri_Click", 0, "PConferma_Click", 0))
        Assert.StartsWith("Esiste già il codice 22 ", Salva(F, "Cod", "X22", "Descrizione", "Iva 22% xml", "Perc", 22D, "PredefPerImportXml", True))
        F.Close()
        Assert.Equal({"22"}, D.Righe("select cod from CodiciIva where PredefPerImportXml<>0"))
    End Sub

    ' Il registro iva va solo sulle fatture; un ddt che lo indica si rifiuta.
    <Fact>
    Public Sub TipiDocumento_SalvaFatturaEDdt_RifiutaIlRegistroSulDdt()
        Dim F As Form = Apre("ToolStripMenuItem32_Click", "zTipiFatture")
        Assert.Equal("Salvato Tipo documento per Fatture, ddt, ordini e movimentazione magazzino C22",
                     Salva(F, "Cod", "C22", "Descrizione", "Fattura accompagnatoria", "TipoLogiaDoc", "c-FA", "Riva", "V1", "Cfp", "C", "DecP", 2, "DecQ", 2))
        Assert.EndsWith("Salvato Tipo documento per Fatture, ddt, ordini e movimentazione magazzino C32",
                        Salva(F, "Cod", "C32", "Descrizione", "Ddt reso", "TipoLogiaDoc", "c-DDT", "Cfp", "C", "DecP", 2, "DecQ", 2))
        Assert.Equal("Sulla tipologia c-DDT non bisogna impostare il registro iva",
                     Salva(F, "Cod", "C33", "Descrizione", "Ddt errato", "TipoLogiaDoc", "c-DDT", "Riva", "V1", "Cfp", "C", "DecP", 2, "DecQ", 2))
        F.Close()
        Assert.Equal({"C22 c-FA V1 C ", "C32 c-DDT  C "}, D.Righe("select cod, tipologiadoc, riva, cfp, cs from TipiFatture where cod in ('C22','C32','C33') order by cod"))
    End Sub

    ' Un registro iva delle ricevute (tipo 09) si può collegare: il tipo documento ha i prezzi ivati.
    <Fact>
    Public Sub TipiDocumento_RegistroTipo09_SalvaCoiPrezziIvati()
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, Fisso, Predef) values ('R9','Ricevute','09','P',0,0)", True)
        Dim F As Form = Apre("ToolStripMenuItem32_Click", "zTipiFatture")
        Dim Messaggi As String = Salva(F, "Cod", "C24", "Descrizione", "Ricevuta fiscale", "TipoLogiaDoc", "c-FA", "Riva", "R9", "Cfp", "C", "DecP", 2, "DecQ", 2)
        F.Close()
        Assert.Equal("Salvato Tipo documento per Fatture, ddt, ordini e movimentazione magazzino C24", Messaggi)
        Assert.Equal({"C24 R9 True"}, D.Righe("select cod, riva, prezziivati from TipiFatture where cod='C24'"))
    End Sub

    ' Una rata a 30 giorni fine mese: la prova del codice salvato scade il 31/01/2027 per una
    ' fattura di 1000 del 15/12/2026. Le rate devono fare il 100%.
    <Fact>
    Public Sub CodiciPagamento_SalvaDueCodici_ScadenzaFineMese_RifiutaLeRateNonAl100()
        Dim F As Form = Apre("CodiciPagamentoToolStripMenuItem_Click", "zCodiciPagamento")
        Assert.Equal("Salvato CODICE PAGAMENTO RD", Salva(F, "Cod", "RD", "Descrizione", "Rimessa diretta", "pNuovaRigaX_Click", 0, "DataFattura", True, "DopoMesi", 0, "PConfermaRigaX_Click", 0))
        Assert.Equal("Salvato CODICE PAGAMENTO 30FM", Salva(F, "Cod", "30FM", "pNuovaRigaX_Click", 0, "PConfermaRigaX_Click", 0))
        Chiama(F, "PApri_Click", F, EventArgs.Empty)
        M(F, "Importo").Value = 1000D
        M(F, "DtFat2").Value = #12/15/2026#
        Chiama(F, "pEseguiTest_Click", F, EventArgs.Empty)
        Assert.Equal({"31/01/2027  1000,00", "tot. 1000,00"}, CType(M(F, "ListBox1"), ListBox).Items.Cast(Of String))
        Dim Tab As Control = M(F, "TabControl1"), Linguetta As RectangleF = M(M(F, "TabNuovoApri"), "Pa").GetBounds()
        Chiama(Tab, "McTab_MouseClick", Tab, New MouseEventArgs(MouseButtons.Left, 1, Linguetta.X + 5, Linguetta.Y + 5, 0))
        Assert.Equal("la percentuale importo non è corretta", Salva(F, "Cod", "60FM", "pNuovaRigaX_Click", 0, "PercImporto_r", 50D, "PConfermaRigaX_Click", 0))
        F.Close()
        Assert.Equal({"30FM 1 1 True 100,00", "RD 1 0 False 100,00"}, D.Righe("select cod, rata, dopomesi, finemese, percimporto from Pagamento_R order by cod"))
    End Sub

    ' Archivio prodotti e servizi: il codice iva del prodotto deve esistere.
    <Fact>
    Public Sub ArchivioProdotti_SalvaDueProdotti_RifiutaUnCodiceIvaInesistente()
        Dim F As Form = Apre("ArchivioProdottiEServiziToolStripMenuItem_Click", "zCodiciRiga")
        Assert.Equal("Salvato Codice P1", Salva(F, "Cod", "P1", "Descrizione", "Vite", "Um", "NR", "Prezzo", 1.5D, "CodIvaFatture", "22"))
        Assert.Equal("Salvato Codice P2", Salva(F, "Cod", "P2", "Descrizione", "Colla", "Um", "KG", "Prezzo", 12D, "CodIvaFatture", "10"))
        Assert.Equal("codice iva non esistente", Salva(F, "Cod", "P3", "Descrizione", "Chiodo", "CodIvaFatture", "99"))
        F.Close()
        Assert.Equal({"P1 Vite NR 1,50000 22", "P2 Colla KG 12,00000 10"}, D.Righe("select cod, descrizione, um, prezzo, codivafatture from CodiciRiga order by cod"))
    End Sub

    ' Il pannello dei collegamenti veloci si riduce alla larghezza del pulsante e torna largo.
    <Fact>
    Public Sub PannelloSinistro_RiduciEIngrandisci()
        Dim S As Form = Principale()
        Dim Pannello As Control = M(S, "PanelSx"), Ingrandisci As Control = M(S, "Ingrandisci")
        Dim Largo As Integer = M(S, "PanelSxWidthLargo") ' la larghezza del designer (altre finestre riducono il pannello)
        Chiama(S, "Riduci_Click", S, EventArgs.Empty)
        Assert.Equal({Ingrandisci.Width, True}, {Pannello.Width, Ingrandisci.Visible})
        Chiama(S, "Ingrandisci_Click", S, EventArgs.Empty)
        Assert.Equal({Largo, False}, {Pannello.Width, Ingrandisci.Visible})
    End Sub
End Class
