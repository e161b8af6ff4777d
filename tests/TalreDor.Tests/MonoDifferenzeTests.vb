Imports System.IO
Imports Xunit
Imports TalreDor.Tests.Ditta

' I lavori che sotto Mono andavano diversamente che sotto .NET Framework, sulla copia della
' ditta d'esempio, con le finestre aperte dal menu di Start.
Public Class MonoDifferenzeTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        D.AnnotaFrmMsgBox()
    End Sub

    ' Utilità DataBase, una query su una tabella che non c'è: l'eccezione che esce dal clic (arrivato
    ' dal ciclo dei messaggi) mostra la finestra dell'eccezione messa dall'avvio del programma, e
    ' Ignora lo fa continuare con la finestra aperta (Mono senza gestore chiudeva il programma).
    <Fact>
    Public Sub UtilitaDataBase_EccezioneNelClic_LaSuaFinestraEIlProgrammaContinua()
        Dim App As Object = Activator.CreateInstance(Programma.GetType("TalreDor.My.MyApplication"), True)
        Chiama(App, "OnStartup", New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({})))
        Dim Gestore = [Delegate].CreateDelegate(GetType(Threading.ThreadExceptionEventHandler), App, "EccezioneNonGestita")
        Try
            D.Risposte(GetType(Form)) = Sub(X)
                                            X.Controls.OfType(Of TextBox).First.Text = "<MAINTENANCE_PASSWORD>"
                                            CType(X.AcceptButton, Button).PerformClick()
                                        End Sub
            D.Risposte(GetType(ThreadExceptionDialog)) = Sub(X)
                                                             D.Messaggi.Add("Eccezione: " & X.Controls("labelException").Text)
                                                             CType(X.Controls("buttonIgnore"), Button).PerformClick()
                                                         End Sub
            Dim F As Form = Apre("ManutenzioneDataBaseToolStripMenuItem_Click", "UtilitaDataBase")
            M(F, "SqlGriglia").Text = "select * from NonCe"
            D.Messaggi.Clear()
            Clic(M(F, "pVisualizzaGriglia"))
            Assert.Contains("Eccezione: Invalid object name 'nonce'.", D.Messaggi.Last)
            Assert.True(F.Visible)
            F.Close()
        Finally
            RemoveHandler Application.ThreadException, Gestore
            D.Errori.Clear()
        End Try
    End Sub

    ' I pagamenti tramite selezione scadenze e tramite selezione fatture (dal menu) e il pagamento
    ' delle ritenute (F24, dal pulsante della prima nota) si aprono senza dire l'anno non esistente.
    <Fact>
    Public Sub Pagamenti_SiApronoSenzaAnnoNonEsistente()
        D.Messaggi.Clear()
        Apre("RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem_Click", "ResistrazioniPagamento").Close()
        Apre("RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1_Click", "RegistrazioniPagSenzaScad").Close()
        Chiama(Apre("RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem_Click", "RegistrazioniPrimaNota"), "Button2_Click", Nothing, EventArgs.Empty)
        For Each F As Form In Principale().MdiChildren
            F.Close()
        Next
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Anno"))
    End Sub

    ' Esterometro: dopo "Visualizza su griglia" (clic dal ciclo dei messaggi) e la griglia chiusa la
    ' finestra riprende il fuoco sul pulsante e "Conferma" resta abilitato (Mono lo dava all'anno, il
    ' cui Enter lo disabilitava).
    <Fact>
    Public Sub Esterometro_DopoLaGriglia_ConfermaResta()
        Dim F As Form = Apre("TrasmissioneDatiFattureToolStripMenuItem_Click", "TrasmissioneDatiFatture")
        CType(M(F, "OptEsterometro"), RadioButton).Checked = True
        D.Usa(F, "RIvaX", "1", "DaData", #1/1/2026#, "AaData", #12/31/2026#)
        Clic(M(F, "PVisualizzaSuGriglia"))
        Application.OpenForms.Cast(Of Form).First(Function(x) x.Name = "VisGriglia").Close()
        Application.DoEvents()
        Assert.True(CType(M(F, "pApreComunFatture"), Button).Enabled)
        F.Close()
    End Sub

    ' Importazione dal vecchio archivio: la cartella contabilita con EDITTA.INI lo elenca, e
    ' l'importazione ne legge il file fino ad aprire il suo archivio Access (qui un file finto).
    <Fact>
    Public Sub Importazione_IniDelVecchioArchivio_ApreIlSuoAccess()
        Dim Vecchio As String = Path.Combine(D.Archivi, "Vecchio")
        Directory.CreateDirectory(Path.Combine(Vecchio, "contabilita"))
        Directory.CreateDirectory(Path.Combine(Vecchio, "EDITTA"))
        File.WriteAllText(Path.Combine(Vecchio, "contabilita", "EDITTA.INI"), "[ARCHIVI]" & vbCrLf & "CONTABILITA=CONT.MDB" & vbCrLf & "SCADENZARIO=SCAD.MDB" & vbCrLf)
        Dim Jet4(63) As Byte
        Jet4(20) = 1
        File.WriteAllBytes(Path.Combine(Vecchio, "EDITTA", "CONT.MDB"), Jet4)
        File.WriteAllBytes(Path.Combine(Vecchio, "EDITTA", "SCAD.MDB"), Jet4)
        Dim F As Form = Apre("ImportazioneDaWinCogeVecchioToolStripMenuItem_Click", "zImportazioni")
        M(F, "CartellaTI").Value = Vecchio
        Chiama(F, "ComboDitte_Enter", F, EventArgs.Empty)
        Assert.Equal({"EDITTA.INI"}, CType(M(F, "ComboDitte"), ComboBox).Items.Cast(Of String))
        Assert.Contains("Impossibile aprire " & Vecchio & "\EDITTA\CONT.MDB", D.Usa(F, "PEseguiImportazione_Click", 0))
        F.Close()
    End Sub

    ' Creazione nuova ditta: l'intestazione che la conferma salva (la conferma poi chiude il programma:
    ' qui la sua CreaBmp, con la cartella unita da "\" come fa lei), con l'indirizzo su tre righe
    ' separate da LF come le dà Mono, va nella cartella della ditta, con la prima riga grande e le
    ' altre sotto in piccolo (la fascia tra le due resta bianca).
    <Fact>
    Public Sub NuovaDitta_IntestazioneNellaCartellaEDisegnataGiusta()
        Dim Cartella As String = Path.Combine(D.Archivi, "Nuova.DIT")
        Directory.CreateDirectory(Cartella)
        Dim F As Form = Apre("CreazioneNuovaDittaToolStripMenuItem_Click", "CreazioneNuovaDitta")
        Chiama(F, "CreaBmp", True, D.Archivi & "\Nuova.DIT", "Nuova Srl" & vbLf & "Via Po 2" & vbLf & "10121 Torino", "07654321095", "07654321095", "")
        F.Close()
        Using Immagine As New Bitmap(Path.Combine(Cartella, "IntestazioneDocumenti.jpg"))
            Dim Scuri As Integer = 0
            For Y = 125 To 145
                For X = 0 To 999
                    If Immagine.GetPixel(X, Y).GetBrightness < 0.5 Then Scuri += 1
                Next
            Next
            Assert.Equal(0, Scuri)
        End Using
    End Sub

    ' Banche, nuova: il codice non sta sotto l'aiuto (alto 60 pixel); Scarica files xml: il pulsante
    ' per scaricare tutto non sta sotto la griglia (i clic arrivano a loro).
    <Fact>
    Public Sub BancheEScaricaXml_ControlliNonCoperti()
        Dim F As Form = Apre("BancheToolStripMenuItem_Click", "zBanche")
        D.Usa(F, "PNuovo_Click", 0)
        Dim Cod As Control = M(F, "Cod")
        Assert.Same(Cod, Cod.Parent.GetChildAtPoint(New Point(Cod.Left + Cod.Width \ 2, Cod.Top + 3)))
        F.Close()
        F = Apre("ScaricaFilesXmlToolStripMenuItem_Click", "ScaricaFattXml")
        D.Usa(F, "Visualizza_Click", 0)
        Dim Pulsante As Control = M(F, "pScaricaFilesXml")
        Assert.Same(Pulsante, Pulsante.Parent.GetChildAtPoint(New Point(Pulsante.Left + 10, Pulsante.Top + Pulsante.Height \ 2)))
        F.Close()
    End Sub

    ' Corrispettivi in blocco, registro 2: la riga con la sola prima contropartita si conferma senza
    ' riquadri per le contropartite 2 e 3 vuote, e il blocco si salva.
    <Fact>
    Public Sub Corrispettivi_RigaSenzaAltreContropartite_NessunRiquadro()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, Fisso) values ('P','1000','Cassa','Cassa','P',0), ('P','2000','Iva c/vendite','Iva c/vendite','P',0), ('P','4000','Ricavi','Ricavi','P',0)", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('CO','Corrispettivi',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='2000', CausaleArt='CO', Cfp='P', Conto='1000', CfpFatture='P', ContropFatture='4000' where Cod='2'", True)
        Dim F As Form = Apre("RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem_Click", "RegistrazioneCorrispettivi")
        D.Usa(F, "PNuovo_Click", 0, "Mese", "03", "pNuovaRiga_Click", 0, "CodIva", "22", "TotLordo", 122D, "ImportoR1", 122D)
        Assert.Equal("", D.Usa(F, "PConfermaRiga_Click", 0))
        Chiama(F, "PConferma_Click", F, EventArgs.Empty)
        F.Close()
        Assert.Equal({"2 122,00"}, D.Righe("select a.Riva, m.TotLordo from MovIva m join Articoli a on a.Articolo=m.Articolo"))
    End Sub

    ' Un clic del mouse come lo consegna il ciclo dei messaggi di Mono: NativeWindow.WndProc passa a
    ' Application.OnThreadException l'eccezione uscita dal gestore.
    Private Shared Sub Clic(C As Control)
        Dim Swf As Reflection.Assembly = GetType(Form).Assembly
        Dim Msg As Type = Swf.GetType("System.Windows.Forms.Msg")
        Dim Invia As Reflection.MethodInfo = Swf.GetType("System.Windows.Forms.XplatUI").GetMethod("SendMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(IntPtr), Msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Invia.Invoke(Nothing, {C.Handle, [Enum].ToObject(Msg, &H201), New IntPtr(1), New IntPtr(5 << 16 Or 5)}) ' WM_LBUTTONDOWN
        Invia.Invoke(Nothing, {C.Handle, [Enum].ToObject(Msg, &H202), IntPtr.Zero, New IntPtr(5 << 16 Or 5)}) ' WM_LBUTTONUP
    End Sub

End Class
