Imports System.Reflection.Emit
Imports System.Runtime.InteropServices
Imports Xunit
Imports TalreDor.Tests.Ditta

' I servizi esterni, sui sostituti avviati da tests/run agli indirizzi di App.config: il
' servizio del fornitore, il Sistema TS, la chat.
Public Class ServiziTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        ProgrammaComeIngresso()
    End Sub

    ' Sotto xunit il dominio dei test non ha un assembly d'ingresso (Assembly.GetEntryAssembly() è
    ' Nothing): WincogeWs ne manda il nome al servizio come quello del programma, e il primo proxy SOAP
    ' (WincogeSRV.WebService, Invio730) fa leggere a Mono la configurazione attraverso System.Web,
    ' che fuori da ASP.NET prende quella dell'assembly d'ingresso: senza, nessun endpoint WCF e nessun
    ' appSettings. Mono fissa l'ingresso la prima volta che il dominio esegue un metodo come Main
    ' (mono_runtime_exec_main, la via di AppDomain.ExecuteAssembly): qui un metodo vuoto della classe
    ' Start, prima di ogni proxy, così l'ingresso è TalreDor.exe, come quando si avvia il programma.
    <DllImport("__Internal")> Private Shared Function mono_runtime_exec_main(Metodo As IntPtr, Argomenti As IntPtr, ByRef Eccezione As IntPtr) As Integer
    End Function
    <DllImport("__Internal")> Private Shared Function mono_array_new(Dominio As IntPtr, Classe As IntPtr, N As UIntPtr) As IntPtr
    End Function
    <DllImport("__Internal")> Private Shared Function mono_domain_get() As IntPtr
    End Function
    <DllImport("__Internal")> Private Shared Function mono_get_string_class() As IntPtr
    End Function

    Private Shared Sub ProgrammaComeIngresso()
        If Reflection.Assembly.GetEntryAssembly() IsNot Nothing Then Return
        Dim Vuoto As New DynamicMethod("Vuoto", Nothing, Type.EmptyTypes, GetType(TalreDor.Start))
        Vuoto.GetILGenerator().Emit(OpCodes.Ret)
        Vuoto.CreateDelegate(GetType(Action))
        mono_runtime_exec_main(Vuoto.MethodHandle.Value, mono_array_new(mono_domain_get(), mono_get_string_class(), UIntPtr.Zero), IntPtr.Zero)
    End Sub

    ' Registrazioni IVA e Invio/Ricezione, aperte dal menu, chiedono al servizio del fornitore
    ' (isActiveVAT) se la fatturazione elettronica è attiva: il sostituto rifiuta l'abbonamento, e le
    ' finestre lo dicono e vanno avanti. (Gli avvisi dei campi di Registrazioni IVA, FrmMsgBox, si chiudono.)
    <Fact>
    Public Sub AbbonamentoRifiutato_RegistrazioniIvaEInvioRicezione_DiconoNonAttivo()
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(F) F.Close()
        Dim Iva As Form = Apre("RegistrazioniIVAfattureCorrispettiviToolStripMenuItem_Click", "RegistrazioniIva")
        Assert.Contains("Stato del servizio : NON ATTIVO (credenziali non valide)", CStr(M(Iva, "LabelMultiLineInfoFatXml").zText))
        D.Messaggi.Clear()
        Dim Invio As Form = Apre("InvioRicezioneFattureElettronicheToolStripMenuItem_Click", "InvioRicezione")
        Assert.Contains("Stato del servizio : NON ATTIVO (credenziali non valide)", CStr(M(Invio, "LabelMultiLineInfoFatXml").zText))
        Assert.Contains(D.Messaggi, Function(x) x.Contains("non può essere eseguita") AndAlso x.Contains("NON ATTIVO (credenziali non valide)"))
        Assert.Empty(D.Errori)
    End Sub

    ' Esportazione spese mediche (la ditta ha l'impostazione 132428): una fattura esente (natura N4)
    ' a una persona fisica va al Sistema TS; il protocollo che il servizio risponde finisce sulla
    ' fattura, e l'esito di quel protocollo, chiesto poi al servizio, dice il documento accolto.
    <Fact>
    Public Sub SpeseMediche_InvioAlSistemaTS_ScriveIlProtocolloELoRilegge()
        Call New GeneralCls.GeneralCls().WriteINIfile(D.Db, "DatiDitta", "UtenteFunzioniPersonalizzate", "132428")
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, RagSoc1, CodFisc, PersonaFisica) values ('C','730','Mario Rossi','RSSMRA80A01H501U',-1)", True)
        D.Db.Execute("insert into Articoli (Articolo, TipoDoc, Anno, NProt, Est, NDoc, DtDoc, Pagamento, Cfp, Conto) values (900730,'F73',2026,1,'','73','2026-03-10','BB','C','730')", True)
        D.Db.Execute("insert into Fatture (Articolo, TipoDoc, TsProt) values (900730,'F73','')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Posi, Importo, CodIva) values (900730,1,80,'E00')", True)
        Dim F As Form = Apre("EsportazioneSpeseMedicheToolStripMenuItem_Click", "EsportCSVmedic")
        D.Usa(F, "SoloTipoDoc", "F73", "SoloCodIva", "E00", "DaData", #1/1/2026#, "AaData", #12/31/2026#, "pVisualizzaSuGriglia_Click", Nothing)
        ' "Procedo con l'INVIO?": Sì, dato al primo messaggio che la domanda elabora.
        RispondeSi(F)
        Dim Messaggi As String = D.Usa(F, "pInvioTS_Click", Nothing)
        Dim Protocollo As String = D.Righe("select TsProt from Fatture where Articolo=900730").Single()
        Assert.Matches("^\d{11}$", Protocollo)
        Assert.Contains("Fattura n. 73 del 10/03/26 protocollo TS=" & Protocollo, Messaggi)
        Dim Esito As New ServiziTSInvio.Invio730 With {.Protocollo = Protocollo, .Pincode = "<PINCODE>", .PercorsoCert = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SanitelCF.cer")}
        ' Dal thread delle finestre: sotto Mono una chiamata su sette vi restava appesa fino al timeout.
        For Volta = 1 To 30
            Esito.RichiediEsito()
        Next
        Assert.Contains(Esito.StampaEsiti, Function(x) x.Contains("protocollo=" & Protocollo) AndAlso x.Contains("1 documenti accolti, 1 voci di spesa"))
    End Sub

    ' Il resoconto dell'importazione dei prodotti e "Registrati ed Acquista!" si aprono coi programmi
    ' del sistema: xdg-open (che in tests/run annota solo ciò che riceve) ha il file, scritto coi "/",
    ' e l'indirizzo.
    <Fact>
    Public Sub ResocontoEIndirizzo_SiApronoConXdgOpen()
        Dim Log As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        Dim Aperti = Function() If(IO.File.Exists(Log), IO.File.ReadAllLines(Log), {})
        Dim Prima As Integer = Aperti().Length
        Dim Csv As String = IO.Path.Combine(D.Archivi, "prodotti.csv")
        IO.File.WriteAllText(Csv, "PRV17;Prodotto di prova;NR;;;22;;10;0;;;5;0;" & vbCrLf)
        D.Usa(Apre("ImportazioneAnagraficheToolStripMenuItem_Click", "ImportazioniDaCsv"), "FileCsv", Csv, "pConfermaProdotti_Click", Nothing)
        Chiama(Principale(), "LabelAcquista_Click", Nothing, EventArgs.Empty)
        Dim Fine = Now.AddSeconds(10)
        Do Until Aperti().Length >= Prima + 2 OrElse Now > Fine
            Threading.Thread.Sleep(50)
        Loop
        Dim Resoconto As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "/LogImportazAnagraficaProdotti.txt"
        Assert.Equal({Resoconto, "https://www.accounting-software.example/Acquista/Registrazione.aspx"}, Aperti().Skip(Prima).OrderBy(Function(x) x))
        Assert.Contains("Codice PRV17: importazione eseguita", IO.File.ReadAllText(Resoconto))
    End Sub

    ' Due domande alla chat: il sostituto risponde a ciascuna, con la conversazione che la precede.
    <Fact>
    Public Sub Chat_DueDomande_MostraLeRisposteDelServizio()
        Using F As New TalreDor.Chat
            F.Show()
            For Each Domanda In {"Come registro una fattura?", "E una nota di credito?"}
                M(F, "InputTextBox").Text = Domanda
                Chiama(F, "SendButton_Click", F, EventArgs.Empty)
                Dim Fine = Now.AddSeconds(20)
                Do Until CStr(M(F, "MessageList").Text).Contains("Hai chiesto: """ & Domanda) OrElse Now > Fine
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
            Next
            Dim Testo As String = M(F, "MessageList").Text
            Assert.Contains("Bot: Hai chiesto: ""Come registro una fattura?""", Testo)
            Assert.Contains("Bot: Hai chiesto: ""E una nota di credito?"".", Testo)
            Assert.Contains("(2 messaggi precedenti nella conversazione)", Testo)
            Assert.DoesNotContain("Errore nella richiesta", Testo)
        End Using
    End Sub

    ' Invio/Ricezione, "Fatture da inviare": la fattura col suo file XML già creato (stato 0000) è
    ' fra quelle da inviare.
    <Fact>
    Public Sub FattureDaInviare_ElencaLaFatturaColXmlCreato()
        D.Db.Execute("insert into Articoli (Articolo, Anno, NProt, Est, NDoc, DtDoc, Cfp, Conto, NomeFileXml, StatoXml) values (900331, 2026, 1, '', '31', '2026-03-10', 'C', '1', 'C21_31.xml', '0000')", True)
        D.Db.Execute("insert into Fatture (Articolo, TipoDoc) values (900331, 'C21')", True)
        Dim F As Form = Apre("InvioRicezioneFattureElettronicheToolStripMenuItem_Click", "InvioRicezione")
        D.Usa(F, "pFattureDaInviare_Click", 0)
        Assert.Equal({"900331 0000"}, CType(M(F, "GrFatDainviare"), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("nreg").Value & " " & R.Cells("StatoXml").Value))
    End Sub
End Class
