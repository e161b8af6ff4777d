Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Linq
Imports Xunit
Imports TalreDor.Tests.Ditta

' I fogli Excel letti dal programma con CreateObject("Excel.Application") (il sostituto di Excel accanto a
' TalreDor.exe): l'importazione anagrafiche da .xlsx e i movimenti bancari R000XLS della riconciliazione.
Public Class ImportazioniExcelTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Un .xlsx di un foglio con le righe date (testi in linea, numeri come numeri).
    Private Function Xlsx(Nome As String, ParamArray Righe()() As Object) As String
        Dim S As XNamespace = "http://schemas.openxmlformats.org/spreadsheetml/2006/main", P As XNamespace = "http://schemas.openxmlformats.org/package/2006/relationships"
        Dim R As XNamespace = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Dim Rel = Function(Tipo As String, Dove As String) New XElement(P + "Relationships", New XElement(P + "Relationship", New XAttribute("Id", "r1"), New XAttribute("Type", R.NamespaceName & "/" & Tipo), New XAttribute("Target", Dove)))
        Dim Cella = Function(V As Object) If(TypeOf V Is String, New XElement(S + "c", New XAttribute("t", "inlineStr"), New XElement(S + "is", New XElement(S + "t", V))),
                                             New XElement(S + "c", New XElement(S + "v", CDbl(V).ToString(Globalization.CultureInfo.InvariantCulture))))
        Dim Parti As New Dictionary(Of String, XElement) From {
            {"_rels/.rels", Rel("officeDocument", "xl/workbook.xml")}, {"xl/_rels/workbook.xml.rels", Rel("worksheet", "worksheets/sheet1.xml")},
            {"xl/workbook.xml", New XElement(S + "workbook", New XElement(S + "sheets", New XElement(S + "sheet", New XAttribute("name", "Foglio1"), New XAttribute("sheetId", 1), New XAttribute(R + "id", "r1"))))},
            {"xl/worksheets/sheet1.xml", New XElement(S + "worksheet", New XElement(S + "sheetData", Righe.Select(Function(Riga) New XElement(S + "row", Riga.Select(Cella)))))}}
        Xlsx = Path.Combine(D.Archivi, Nome)
        Using Z As New ZipArchive(File.Create(Xlsx), ZipArchiveMode.Create)
            For Each Parte In Parti
                Using W = Z.CreateEntry(Parte.Key).Open()
                    Parte.Value.Save(W)
                End Using
            Next
        End Using
    End Function

    ' Xls Cli/For/Prodotti, clienti (C all'InputBox): i due clienti del foglio salvati.
    <Fact>
    Public Sub XlsClienti_SalvaIClientiDelFoglio()
        Dim F As Form = Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv")
        M(F, "FileCsv").Value = Xlsx("clienti.xlsx", {"Cod", "RagSoc1", "Cap"}, {"9001", "Rossi Mario", 20100}, {"9002", "Bianchi Anna", 10121})
        D.Risposte(GetType(Form)) = Sub(X)
                                        X.Controls.OfType(Of TextBox).First.Text = "C"
                                        CType(X.AcceptButton, Button).PerformClick()
                                    End Sub
        Chiama(F, "ImportAnagraficheXls178547_Click", F, EventArgs.Empty)
        D.Risposte.TryRemove(GetType(Form), Nothing)
        F.Close()
        Assert.StartsWith("Importazione eseguita", D.Messaggi.Last)
        Assert.Equal({"Rossi Mario 20100", "Bianchi Anna 10121"}, D.Righe("select ragsoc1, cap from Anagrafiche where cfp='C' and ragsoc1 in ('Rossi Mario','Bianchi Anna') order by cod"))
    End Sub

    ' Riconciliazione bancaria, una banca col tipo R000XLS: i due movimenti del foglio importati, e il saldo
    ' della sua ultima riga.
    <Fact>
    Public Sub RiconR000Xls_ImportaIMovimentiDelFoglio()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Conto, Iban, TipoImportRicon) values ('BX', 'Banca Excel', '01.010', 'IT60X0542811101000000123456', 'R000XLS')", True)
        Dim F As Form = Apre("RiconciliazioneBancariaToolStripMenuItem_Click", "FrmRiconNew")
        M(F, "Banca").Value = "BX"
        Chiama(M(F, "Banca"), "TrovaRecord", False)
        M(F, "NomeFileDaBanca").Text = Xlsx("banca.xlsx", {"Data", "Descrizione", "Importo", "Saldo"}, {"02/03/2026", "Bonifico da Rossi", 150.25, 1150.25}, {"05/03/2026", "Pagamento Enel", -80.5, 1069.75})
        D.Messaggi.Clear()
        Chiama(F, "ImportaDaFileXls")
        F.Close()
        Assert.Contains("Movimenti importati: 2", D.Messaggi.Last)
        Assert.Equal({"02/03/2026 00:00:00 Bonifico da Rossi 150,25", "05/03/2026 00:00:00 Pagamento Enel -80,50", "05/03/2026 00:00:00 Saldo c/c al 05/03/26 1069,75"},
                     D.Righe("select dtreg, descrmov, importo from Ricon where conto='01.010' order by id"))
    End Sub

    ' Categorie da csv, una già presente: si aggiorna la sua riga e le altre categorie restano.
    <Fact>
    Public Sub CsvCategorie_CategoriaPresente_AggiornaSoloLaSua()
        D.Db.Execute("insert into CategorieMag (CodPadre, CodFiglio, Posi, Fisso, DescrizioneEstesa) values ('Categorie', 'ZA1', 900, 0, 'Prima')", True)
        D.Db.Execute("insert into CategorieMag (CodPadre, CodFiglio, Posi, Fisso, DescrizioneEstesa) values ('Categorie', 'ZB2', 910, 0, 'Seconda')", True)
        Dim Codici As String = "select codpadre, codfiglio from CategorieMag order by codpadre, codfiglio"
        Dim Prima As String() = D.Righe(Codici)
        Dim Csv As String = Path.Combine(D.Archivi, "categorie.csv")
        File.WriteAllText(Csv, "ZB2;Seconda nuova" & vbCrLf)
        D.Usa(Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv"), "FileCsv", Csv, "pConfermaCategorie_Click", Nothing)
        Assert.Equal(Prima, D.Righe(Codici))
        Assert.Equal({"ZA1 Prima", "ZB2 Seconda nuova"}, D.Righe("select codfiglio, descrizioneestesa from CategorieMag where codfiglio in ('ZA1','ZB2') order by codfiglio"))
    End Sub

    ' Clienti da csv con la codifica automatica a 6 cifre: il codice 12 aggiorna il cliente 000012, senza
    ' un doppione 12.
    <Fact>
    Public Sub CsvClienti_CodificaAutomatica_AggiornaIlCodiceConGliZeri()
        Dim Ge As New GeneralCls.GeneralCls
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, RagSoc1) values ('C', '000012', 'Rossi')", True)
        Ge.WriteINIfile(D.Db, "ImpostazioniVarie", "CodificaAutoCliFor", "1")
        Ge.WriteINIfile(D.Db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", "6")
        Dim Csv As String = Path.Combine(D.Archivi, "clienti.csv")
        File.WriteAllText(Csv, "C;12;;;;Rossi Nuovo" & vbCrLf)
        D.Usa(Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv"), "FileCsv", Csv, "PImportaCliFor_Click", Nothing)
        Ge.WriteINIfile(D.Db, "ImpostazioniVarie", "CodificaAutoCliFor", "0")
        Assert.Equal({"000012 Rossi Nuovo"}, D.Righe("select cod, ragsoc1 from Anagrafiche where cfp='C' and cod in ('12','000012')"))
    End Sub

    ' Cespiti da csv con le ultime colonne vuote tolte dal foglio: la riga si importa.
    <Fact>
    Public Sub CsvCespiti_RigaSenzaLeColonneVuoteFinali_Importata()
        Dim Csv As String = Path.Combine(D.Archivi, "cespiti.csv")
        File.WriteAllText(Csv, "1;2345;;3;2020;;Server di prova" & vbCrLf)
        D.Usa(Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv"), "FileCsv", Csv, "pImportaCespiti_Click", Nothing)
        Assert.Equal({"Server di prova 012345"}, D.Righe("select descrizione, categoria from Cespiti where descrizione='Server di prova'"))
    End Sub

    ' R000XLS senza colonna Saldo, col saldo scritto in fondo come testo e il meno dopo la cifra: il
    ' saldo è negativo. Il meno restava fuori dalla cifra letta e il saldo entrava positivo.
    <Fact>
    Public Sub RiconR000Xls_SaldoTestualeColMenoInFondo_ENegativo()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Conto, Iban, TipoImportRicon) values ('BY', 'Banca Excel due', '01.011', 'IT60X0542811101000000123457', 'R000XLS')", True)
        Dim F As Form = Apre("RiconciliazioneBancariaToolStripMenuItem_Click", "FrmRiconNew")
        M(F, "Banca").Value = "BY"
        Chiama(M(F, "Banca"), "TrovaRecord", False)
        M(F, "NomeFileDaBanca").Text = Xlsx("banca2.xlsx", {"Data", "Descrizione", "Importo"}, {"02/03/2026", "Bonifico da Rossi", 150.25}, {"Saldo contabile al 05/03/2026 1.069,75-"})
        Chiama(F, "ImportaDaFileXls")
        F.Close()
        Assert.Equal({"-1069,75"}, D.Righe("select importo from Ricon where conto='01.011' and descrmov like 'Saldo%'"))
    End Sub

    ' Riconciliazione bancaria, una banca col tipo Unicredit (R188861, campi separati da ";"): il
    ' movimento entra con la sua descrizione. La chiamata spostava gli argomenti di un posto e come
    ' descrizione entrava la sezione.
    <Fact>
    Public Sub RiconUnicredit_IlMovimentoHaLaSuaDescrizione()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Conto, Iban, TipoImportRicon) values ('BU', 'Banca Unicredit', '01.012', 'IT60X0542811101000000123458', 'R188861')", True)
        Dim F As Form = Apre("RiconciliazioneBancariaToolStripMenuItem_Click", "FrmRiconNew")
        M(F, "Banca").Value = "BU"
        Chiama(M(F, "Banca"), "TrovaRecord", False)
        Dim Nome As String = Path.Combine(D.Archivi, "unicredit.csv")
        File.WriteAllLines(Nome, {"Saldo finale  05/03/2026", "Saldo c/c: " & "1069,75".PadLeft(15) & "a CREDITO", "Intestazione", "Data;Valuta;Sezione;Importo;Descrizione",
                                  "02/03/2026;02/03/2026;A;150,25;Bonifico da Rossi"})
        M(F, "NomeFileDaBanca").Text = Nome
        Chiama(F, "ImportaDaFileCsvUnicredit")
        F.Close()
        Assert.Equal({"Bonifico da Rossi 150,25"}, D.Righe("select descrmov, importo from Ricon where conto='01.012' and descrmov not like 'Saldo%'"))
    End Sub

    ' Riconciliazione, un file col nome di uno già importato in un altro conto, e l'importazione (R000XLS
    ' e RELI2) annullata al movimento già presente: si tolgono le righe scritte da questa, e quelle
    ' dell'altro conto restano. Si toglievano tutte le righe col nome del file.
    <Fact>
    Public Sub Ricon_ImportazioneAnnullata_TieneLoStessoFileDiUnAltroConto()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Conto, Iban, TipoImportRicon) values ('BW', 'Banca tre', '01.013', 'IT60X0542811101000000123459', 'R000XLS')", True)
        Dim Xls As String = Xlsx("banca3.xlsx", {"Data", "Descrizione", "Importo"}, {"01/03/2026", "Affitto", -500}, {"02/03/2026", "Bonifico da Rossi", 150})
        Dim Csv As String = Path.Combine(D.Archivi, "eli2.csv")
        File.WriteAllLines(Csv, {"Data;Valuta;Descrizione;Tipo;Divisa;Importo;Note;Id;Saldo", "02/03/2026;02/03/2026;Bonifico;BO;EUR;150;;;1000"})
        D.Db.Execute("insert into Ricon (Conto, NomeFileTxt, DtReg, CauCbi, RifBanca, DescrMov, Importo) values ('01.099','" & Xls & "','2026-03-01','','','Xls prima',1), ('01.099','" & Csv & "','2026-03-01','','','Csv prima',1), " &
                     "('01.013','vecchio','2026-03-02','','','Bonifico da Rossi',150), ('01.013','vecchio','2026-03-02','BO','','EUR Bonifico',150)", True)
        Dim F As Form = Apre("RiconciliazioneBancariaToolStripMenuItem_Click", "FrmRiconNew")
        M(F, "Banca").Value = "BW"
        Chiama(M(F, "Banca"), "TrovaRecord", False)
        For Each Importa In {({"ImportaDaFileXls", Xls}), ({"ImportaDaFileCsvELI2", Csv})}
            M(F, "NomeFileDaBanca").Text = Importa(1)
            Chiama(F, Importa(0))
        Next
        F.Close()
        Assert.Equal({"Xls prima", "Csv prima"}, D.Righe("select descrmov from Ricon where conto='01.099' order by id"))
        Assert.Equal({"vecchio", "vecchio"}, D.Righe("select nomefiletxt from Ricon where conto='01.013'"))
    End Sub

    ' Xls Listini, svuotando il listino, con un foglio senza la colonna CodiceRiga: l'importazione si
    ' ferma e le righe del listino restano. Si toglievano prima di leggere il foglio.
    <Fact>
    Public Sub XlsListini_FoglioSenzaCodiceRiga_LeRigheDelListinoRestano()
        D.Db.Execute("insert into Listini (Cfp, Cod, Descrizione) values ('C', 'LX', 'Listino prova')", True)
        D.Db.Execute("insert into Listini_R (Cfp, Cod, Posi, CodiceRiga) values ('C', 'LX', 10, 'P1')", True)
        Dim F As Form = Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv")
        M(F, "FileCsv").Value = Xlsx("listino.xlsx", {"Codice", "Prezzo"}, {"P1", 5})
        Dim Testi As New Queue(Of String)({"C", "LX"})
        D.Risposte(GetType(Form)) = Sub(X)
                                        X.Controls.OfType(Of TextBox).First.Text = Testi.Dequeue()
                                        CType(X.AcceptButton, Button).PerformClick()
                                    End Sub
        ' Sì alla prima domanda, "Elimino le righe del listino?", che viene dopo le due InputBox.
        Dim Si As EventHandler = Nothing
        Si = Sub()
                 Dim B As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.GetType().Name = "MessageBoxForm")
                 If B Is Nothing Then Return
                 RemoveHandler Application.Idle, Si
                 B.DialogResult = DialogResult.Yes
             End Sub
        AddHandler Application.Idle, Si
        D.Messaggi.Clear()
        Chiama(F, "ImportListiniXls178547_Click", F, EventArgs.Empty)
        D.Risposte.TryRemove(GetType(Form), Nothing)
        F.Close()
        Assert.StartsWith("Il foglio Excel deve contenere", D.Messaggi.Last)
        Assert.Equal({"P1"}, D.Righe("select codiceriga from Listini_R where cfp='C' and cod='LX'"))
    End Sub
End Class
