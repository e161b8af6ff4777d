Imports System.IO
Imports Xunit
Imports TalreDor.Tests.Ditta

' Le finestre sulla copia della ditta d'esempio: le viste, la tabella TmpRiba e la riga
' fissa di CFP come le legge e le scrive il codice. Ogni test ha i suoi conti e registrazioni.
Public Class SchemaEsempioTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' I valori di una colonna di una griglia della finestra.
    Private Shared Function Colonna(F As Object, Griglia As String, Nome As String) As String()
        Return CType(M(F, Griglia), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(Nome).Value.ToString).ToArray
    End Function

    ' Invio/Ricezione, scheda Fatture Inviate: la fattura inviata e scartata (AspRiga 4 sul suo invio)
    ' si vede con l'ID del suo invio (che il doppio clic apre in FattureXmlInviate) e l'avviso la conta.
    <Fact>
    Public Sub FattureInviate_FatturaScartata_SiVedeESiConta()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto, NomeFileXml, StatoXml) values (900301, 2026, '2026-02-01', 1, '', 'V1', '1', '2026-02-01', 'C', 'C301', 'IT01_301.xml', '7000')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900301, 2026, 'C21', 1, '')", True)
        D.Db.Execute("insert into FattureXmlInviate (Articolo, AspRiga, DtInvio, StatoXml) values (900301, 4, '2026-02-02', '7000')", True)
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(X) X.Close()
        Dim F As Form = Apre("InvioRicezioneFattureElettronicheToolStripMenuItem_Click", "InvioRicezione")
        D.Usa(F, "pFattureInviate_Click", Nothing)
        Assert.Equal("Esistono 1 fatture scartate o rifiutate", M(F, "LabelInRosso").Text)
        Assert.Equal(D.Righe("select ID from FattureXmlInviate where Articolo=900301"), Colonna(F, "GrFatInviate", "ID"))
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Scarica files xml, registro 1: "Scarica tutti" copia nella cartella scelta il file della fattura
    ' emessa (tipo documento C21: fatture elettroniche attive) e quello della fattura registrata (attive
    ' contabilizzate). Il programma gira dalla sua cartella, dove trova Explorer.exe.
    <Fact>
    Public Sub ScaricaFileXml_ScaricaTutti_CopiaOgniFileElencato()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto, NomeFileXml) values (900302, 2026, '2026-03-01', 2, '', '1', '2', '2026-03-01', 'C', 'C302', 'IT01_302.xml'), (900303, 2026, '2026-03-02', 3, '', '1', '3', '2026-03-02', 'C', 'C302', 'IT01_303.xml')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900302, 2026, 'C21', 2, '')", True)
        Dim Ge As New GeneralCls.GeneralCls
        Dim DirDitta As String = Path.Combine(D.Archivi, D.Nome & ".DIT")
        File.WriteAllText(Ge.CartFattElettrAttive(DirDitta) & "\IT01_302.xml", "<emessa/>")
        File.WriteAllText(Ge.CartFattElettrAttiveContabilizzate(DirDitta) & "\IT01_303.xml", "<registrata/>")
        Dim Scelta As String = Path.Combine(D.Archivi, "Scaricati")
        Directory.CreateDirectory(Scelta)
        D.ScegliCartella(Scelta)
        Dim F As Form = Apre("ScaricaFilesXmlToolStripMenuItem_Click", "ScaricaFattXml")
        Dim Prima As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(Programma.Location)
        Try
            Assert.Contains("2 files scaricati", D.Usa(F, "Visualizza_Click", Nothing, "pScaricaFilesXml_Click", Nothing))
        Finally
            Environment.CurrentDirectory = Prima
        End Try
        Assert.Equal({"<emessa/>", "<registrata/>"}, {File.ReadAllText(Path.Combine(Scelta, "IT01_302.xml")), File.ReadAllText(Path.Combine(Scelta, "IT01_303.xml"))})
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Registrazione pagamenti tramite selezione fatture: del cliente C304 si offre la fattura senza
    ' scadenze, non quella che ha generato la sua scadenza (si paga dalle scadenze).
    <Fact>
    Public Sub PagamentiSenzaScadenze_FatturaConScadenza_NonSiOffre()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C304','Cliente','Cliente Srl')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900304, 2026, '2026-04-01', 4, '', '1', '4', '2026-04-01', 'C', 'C304', 100, ''), (900305, 2026, '2026-04-02', 5, '', '1', '5', '2026-04-02', 'C', 'C304', 50, '')", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, Nl, CFP, Conto, DataScad, Importo, Saldo, AP, Tipo) values (900304, 2026, 1, 900304, 'C', 'C304', '2026-05-31', 100, 0, 'A', '')", True)
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(X) X.Close()
        Dim F As Form = Apre("RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1_Click", "RegistrazioniPagSenzaScad")
        D.Usa(F, "PNuovo_Click", Nothing, "CFPInte", "C", "ContoInte", "C304")
        Assert.Equal({"900305"}, Colonna(F, "GrigliaFatturedaPagare", "Articolo"))
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Disposizioni incasso RiBa, raggruppate: dopo Avanti le due scadenze del cliente C306 alla stessa
    ' data sono una riga di TmpRiba, coi loro numeri di riga e di registrazione uniti da "_"; la
    ' finestra poi si chiude.
    <Fact>
    Public Sub RiBa_DopoAvanti_TmpRibaHaLeScadenzeRaggruppate()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Iban, CODsia, NUltDistRiba, NUltDistBonif, Conto, Fisso) values ('B306','Banca','IT60X0542811101000000123456','A1234',0,0,'',0)", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('WinRiba','BancaRiba','B306')", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C306','Cliente','Cliente Riba')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto) values (900306, 2026, '2026-06-01', 6, '', 'V1', '6', '2026-06-01', 'C', 'C306'), (900307, 2026, '2026-06-02', 7, '', 'V1', '7', '2026-06-02', 'C', 'C306')", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, Nl, CFP, Conto, DataScad, Importo, Saldo, AP, Tipo) values (900306, 2026, 1, 900306, 'C', 'C306', '2026-07-31', 100, 0, 'A', '03'), (900307, 2026, 1, 900307, 'C', 'C306', '2026-07-31', 50, 0, 'A', '03')", True)
        Dim F As Form = Apre("DisposizioneIncassoRibaToolStripMenuItem_Click", "WinRibaNew")
        D.Usa(F, "DaDataSc", #7/1/2026#, "AaDataSc", #7/31/2026#, "pAvanti1_Click", Nothing, "pSelezTutto_Click", Nothing)
        CType(M(F, "CkRaggruppo"), CheckBox).Checked = True
        D.Usa(F, "pAvanti2_Click", Nothing)
        Assert.Equal({"C306 150,00 900306_900307 900306_900307"}, D.Righe("select Conto, Importo, Nl_raggr, Nreg_raggr from TmpRiba"))
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Esportazione dati per Spesometro (CFP "T", tutti): l'elenco fatture del registro V1 ha la fattura
    ' del cliente C308.
    <Fact>
    Public Sub Spesometro_ElencoFatture_HaLeFattureDelRegistro()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto, NotaVar, TotDaPagare) values (900308, 2026, '2026-08-01', 8, '', 'V1', 'FS8', '2026-08-01', 'C', 'C308', '', 122)", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900308, 2026, 1, '22', 100, 22, 0, 122)", True)
        Dim F As Form = Apre("ToolStripMenuItem10_Click", "Spesometro")
        D.Usa(F, "pElencoFattureSuGriglia_Click", Nothing)
        F.Close()
        Dim V As Form = Application.OpenForms.Cast(Of Form).Single(Function(x) x.GetType().Name = "VisGriglia")
        Assert.Contains("FS8", Colonna(V, "GrigliaMov", "ndoc"))
        V.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Spesometro in ordine di cliente/fornitore, solo il cliente C311: dopo la sua ultima fattura la
    ' griglia ha la riga del suo totale (AspRiga 2), come a ogni cambio di cliente.
    <Fact>
    Public Sub Spesometro_PerCliFor_UltimoClienteHaIlTotale()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C311','Cliente','Cliente Sas')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, NDoc, DtDoc, Cfp, Conto, NotaVar, TotDaPagare) values (900311, 2026, '2026-08-02', 11, '', 'V1', 'FS11', '2026-08-02', 'C', 'C311', '', 122)", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900311, 2026, 1, '22', 100, 22, 0, 122)", True)
        Dim F As Form = Apre("ToolStripMenuItem10_Click", "Spesometro")
        CType(M(F, "OptPerCliFor"), RadioButton).Checked = True
        D.Usa(F, "Conto", "C311", "PVisualizzaSuGriglia_Click", Nothing)
        F.Close()
        Application.OpenForms.Cast(Of Form).SingleOrDefault(Function(x) x.GetType().Name = "VisGriglia")?.Close()
        Assert.Equal({"C311 100,00 22,00"}, D.Righe("select conto, imponibile, iva from TmpGrSpesometro where AspRiga=2"))
        Assert.Empty(D.Errori)
    End Sub

    ' Tracciabilità lotti: il lotto L309 del prodotto P309, caricato e poi scaricato da un documento
    ' che lo lega con ArtLottoScar/NlLottoScar (la riga di scarico non ha il lotto), si cerca per codice
    ' e trova lo scarico.
    <Fact>
    Public Sub Lotti_CercaPerLotto_TrovaGliScarichi()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900309, 2026, '2026-09-01', 9, '', 'F31', 'B9', '2026-09-01', 'F', 'F309'), (900310, 2026, '2026-09-02', 10, '', 'C31', 'D10', '2026-09-02', 'C', 'C309')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Posi, Nl, CodiceRiga, Descrizione, Quantita, CS, Lotto, NlLottoScar, ArtLottoScar) values (900309, 1, 900309, 'P309', 'Farina', 10, 'C', 'L309', 0, 0), (900310, 1, 900310, 'P309', 'Farina', 4, 'S', '', 900309, 900309)", True)
        Dim F As Form = Apre("TracciabilitàLOTTInuovaFunzioneToolStripMenuItem_Click", "MovimentiPerLottoNew")
        D.Usa(F, "CodiceProdotto", "P309", "Lotto", "L309", "DaData", #1/1/2026#, "AaData", #12/31/2026#, "pCerca_Click", Nothing)
        Assert.Equal({"L309 4,00000"}, CType(M(F, "GrigliaLottiUsciti"), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("Lotto").Value & " " & R.Cells("Scarico").Value).ToArray)
        F.Close()
        Assert.Empty(D.Errori)
    End Sub
End Class
