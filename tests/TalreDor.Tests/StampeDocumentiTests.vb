Imports Xunit
Imports TalreDor.Tests.Ditta

' Le stampe nel sostituto di FastReport, sulla copia della ditta d'esempio: la prima
' pagina preparata dell'anteprima, coi testi che stanno nel foglio.
Public Class StampeDocumentiTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        D.AnnotaFrmMsgBox()
        If D.Db.Esiste("Anagrafiche", "Cod", "4000") Then Exit Sub
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, Fisso) values ('P','2000','Iva c/vendite','Iva c/vendite','P',0), ('P','4000','Ricavi','Ricavi','P',0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, PIva, CodFisc, Indirizzo, Cap, Localita, Prov, IdPaese, Fisso) values ('C','1','Rossi Srl','Rossi Srl','01234567897','01234567897','Via Roma 1','10100','Torino','TO','IT',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='2000', CausaleArt='FV' where Cod='V1'", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FV','Fattura vendita',0)", True)
    End Sub

    ' I testi della prima pagina dell'anteprima aperta per ultima che stanno dentro il foglio; poi la chiude.
    Private Shared Function Foglio() As String()
        Dim A As Form = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).Last
        Dim P As Object = Pagina()
        Dim Bordi As New RectangleF(0, 0, M(P, "Width"), M(P, "Height"))
        Foglio = CType(M(P, "Texts"), IEnumerable).Cast(Of Object).Where(Function(T) Bordi.Contains(M(T, "Bounds"))).Select(Function(T) CStr(M(T, "Text"))).ToArray
        A.Close()
    End Function

    ''' <summary>La prima pagina dell'anteprima aperta per ultima.</summary>
    Private Shared Function Pagina() As Object
        Return M(Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).Last.Controls.OfType(Of FastReport.Preview.PreviewControl).Single.Report, "PreparedPages")(0)
    End Function

    ' Emissione fatture, C21: la fattura di due righe (2 x 100,00 e 3 x 12,50 al 22 %), salvata, e
    ' "Stampa di cortesia" (report Fattura): la pagina ha in alto l'intestazione della ditta
    ' (IntestazioneDocumenti.jpg, 400 x 100, che l'installazione mette nella sua cartella; non il
    ' riquadro nero d'errore di 250 x 150), l'importo della riga e, sotto i loro nomi, l'imponibile,
    ' l'IVA e il totale.
    <Fact>
    Public Sub Fattura_StampaDiCortesia_LaPaginaHaIntestazioneImponibileIvaETotale()
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(Programma.Location), "IntestazioneDocumenti.jpg"), IO.Path.Combine(D.Archivi, D.Nome & ".DIT", "IntestazioneDocumenti.jpg"), True)
        Using F As New TalreDor.RegFatture
            F.Show()
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "ContoInte").Value = "1"
            M(F, "DtDoc").Value = M(F, "Data").Value
            M(F, "NDoc").Value = "7"
            M(F, "Quadro").Value = "TD01"
            RegistrazioniTests.RigaFattura(F, "Consulenza", 2, 100)
            RegistrazioniTests.RigaFattura(F, "Manutenzione", 3, 12.5D)
            Chiama(F, "PNuovaRigaScad_Click", F, EventArgs.Empty)
            M(F, "ImportoScad").Value = 289.75D
            Chiama(F, "pConfermaRigaScad_Click", F, EventArgs.Empty)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            Chiama(F, "P_StampaDocumento_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Assert.Equal(New Size(400, 100), CType(M(M(Pagina(), "Pictures")(0), "Image"), Image).Size)
        Dim Testi = Foglio()
        Assert.Contains("37,50", Testi)
        Assert.Equal({"Imponibile", "237,50", "IVA", "52,25", "Totale", "289,75"}, Testi.SkipWhile(Function(T) T <> "Imponibile").Take(6))
        Assert.Empty(D.Errori)
    End Sub

    ' Situazione contabile clienti (un report senza bande: l'elenco delle tabelle registrate): i totali
    ' in fondo alle colonne dei dati generali non stanno nella larghezza, vanno a capo nel foglio.
    <Fact>
    Public Sub ElencoDelleTabelle_ColonneOltreLaLarghezza_VannoACapoNelFoglio()
        Dim F As Form = Apre("ToolStripMenuItem5_Click", "StContabileCliFor")
        D.Usa(F, "ConfermaStampa_Click", 0)
        F.Close()
        Assert.Contains("TotSaldo", Foglio())
    End Sub

    ' Le voci Email dell'anteprima, sull'anteprima della situazione contabile clienti.
    Private Function AnteprimaAperta() As MpuRe2.FrmAnteprima
        Dim F As Form = Apre("ToolStripMenuItem5_Click", "StContabileCliFor")
        D.Usa(F, "ConfermaStampa_Click", 0)
        F.Close()
        Return Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).Last
    End Function

    ' La finestra Email di FastReport: Invia, con gli indirizzi e le prime caselle del conto (dopo A,
    ' Oggetto e Messaggio).
    Private Sub RispondeEmail(ParamArray Caselle() As String)
        D.Risposte(GetType(Form)) = Sub(F)
                                        F.DialogResult = DialogResult.OK
                                        Dim Tutte = Testi(F).ToArray
                                        Tutte(0).Text = Caselle(0)
                                        For I = 1 To Caselle.Length - 1
                                            Tutte(I + 2).Text = Caselle(I)
                                        Next
                                    End Sub
    End Sub

    Private Shared Function Testi(C As Control) As IEnumerable(Of TextBox)
        Return C.Controls.Cast(Of Control).SelectMany(Function(x) If(TypeOf x Is TextBox, {CType(x, TextBox)}, Testi(x)))
    End Function

    Private Shared Sub ConDestinatariEPdf(Messaggio As String, Pdf As String)
        Assert.Contains("uno@esempio.it", Messaggio)
        Assert.Contains("due@esempio.it", Messaggio)
        Assert.Contains("name=" & Pdf, Messaggio)
    End Sub

    ' "Apri nel programma di posta...": sotto Mono il messaggio si scrive nella cartella di prelievo
    ' senza le credenziali predefinite, col PDF, e va al programma di posta.
    <Fact>
    Public Sub EmailDesktop_IlMessaggioColPdfVaAlProgrammaDiPosta()
        Dim A As MpuRe2.FrmAnteprima = AnteprimaAperta()
        A.EmailDestinatario = "uno@esempio.it;due@esempio.it"
        Chiama(A, "EmailDesktop_Click", Nothing, EventArgs.Empty)
        ConDestinatariEPdf(IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetTempPath(), "test.eml")), "Allegato.pdf")
    End Sub

    ' "Invia con MAPI...": il PDF si esporta fra i file temporanei e il messaggio, con gli indirizzi
    ' scritti, va al programma di posta (xdg-open, che in tests/run lo annota).
    <Fact>
    Public Sub EmailMapi_IlMessaggioColPdfVaAlProgrammaDiPosta()
        Dim Log As String = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        ' (il messaggio dell'anteprima, non quello di "Apri nel programma di posta", che xdg-open può annotare dopo)
        Dim Aperti = Function() If(IO.File.Exists(Log), IO.File.ReadAllLines(Log), {}).Where(Function(L) L.EndsWith("messaggio.eml")).ToArray
        Dim Prima As Integer = Aperti().Length
        RispondeEmail("uno@esempio.it;due@esempio.it")
        Chiama(AnteprimaAperta(), "EmailMapi_Click", Nothing, EventArgs.Empty)
        Dim Fine = Now.AddSeconds(10)
        Do Until Aperti().Length > Prima OrElse Now > Fine
            Threading.Thread.Sleep(50)
        Loop
        ConDestinatariEPdf(IO.File.ReadAllText(Aperti().Last), "Report.pdf")
    End Sub

    ' "Invia con il server di posta..." (non MAPI, che "Invia con MAPI..." lascia impostato): il conto
    ' scritto nella finestra Email (server e porta del sostituto del server di posta) manda il
    ' messaggio, che vi arriva col PDF.
    <Fact>
    Public Sub Email_ServerDiPosta_IlMessaggioArrivaColPdf()
        Dim Arrivi As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("SMTP_HOME"), If(Environment.GetEnvironmentVariable("SERVIZISOAP_HOME"), "/tmp/servizisoap-standin") & "-smtp"), "Maildir", "new")
        Dim Prima As String() = If(IO.Directory.Exists(Arrivi), IO.Directory.GetFiles(Arrivi), {})
        FastReport.Utils.Config.EmailSettings.UseMAPI = False
        RispondeEmail("uno@esempio.it;due@esempio.it", "ditta@esempio.it", "Ditta", "127.0.0.1", "8025")
        Chiama(AnteprimaAperta(), "Email_Click", Nothing, EventArgs.Empty)
        ConDestinatariEPdf(IO.File.ReadAllText(IO.Directory.GetFiles(Arrivi).Except(Prima).Single), "Report.pdf")
    End Sub
End Class
