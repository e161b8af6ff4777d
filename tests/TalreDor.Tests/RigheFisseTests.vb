Imports Xunit
Imports TalreDor.Tests.Ditta

' Le righe fisse della ditta d'esempio (Backup.bak) che le finestre leggono o propongono.
Public Class RigheFisseTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
        D.AnnotaFrmMsgBox()
    End Sub

    ' Il campo di ricerca della finestra trova il valore: ne restituisce la descrizione (una tendina la
    ' elenca tra le sue voci).
    Private Shared Function Trova(F As Form, Campo As String, Valore As String) As String
        Dim R As Object = M(F, Campo)
        If TypeOf R Is BrariZa.RtCombo Then
            R.McRefresh()
            Return CType(M(R, "CMenu").Items, ToolStripItemCollection).Cast(Of ToolStripItem).Single(Function(V) V.Tag = Valore).Text
        End If
        R.Value = Valore
        Assert.True(Chiama(R, "TrovaRecord", False), F.Name & "." & Campo & " " & Valore)
        Return M(R, "Label2").Text
    End Function

    ' La finestra aperta come dal menu; chiusa, anche con un documento aperto, alla fine del blocco.
    Private Class Aperta
        Implements IDisposable
        Public ReadOnly F As Form
        Sub New(F As Form)
            Me.F = F
            F.Show()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            F.Close()
            If Not F.IsDisposed Then M(F, "db").mClose()
            F.Dispose()
        End Sub
    End Class

    ' Bilancio riclassificato, in prova (senza registrazioni: 2 sulle righe D, -1 sulle A, 3 sulle DA)
    ' e su griglia: i totali sommano le righe del loro codice.
    <Fact>
    Public Sub BilancioCee_InProva_ITotaliSommanoLeRigheDelCodice()
        Using A As New Aperta(New TalreDor.StCee)
            M(A.F, "Test").Value = True
            Chiama(A.F, "pVisualizzaSuGriglia_Click", A.F, EventArgs.Empty)
            Dim Rs As New MdbSQL.Recordset
            Rs.Open(M(A.F, "db"), "select cod, importo from #TmpGrCee where cod like '%/T' order by id")
            Dim Totali As New Dictionary(Of String, Decimal)
            Do Until Rs.NoMatch
                Totali(Rs.Field("cod").Value) = Rs.Field("importo").Value
                Rs.MoveNext()
            Loop
            Rs.Dispose()
            Assert.Equal({14D, 100D, -27D, -33D}, {Totali("1.B.1/T"), Totali("1/T"), Totali("3.1.1/T"), Totali("3/T")})
            For Each V As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot A.F).ToArray : V.Close() : Next
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' I registri che le finestre propongono esistono (col conto IVA che la ditta vi mette), col tipo
    ' cliente/fornitore che apre la ricerca del conto nella registrazione IVA.
    <Fact>
    Public Sub RegistriProposti_Esistono_ConIlTipoDelConto()
        D.Db.Execute("update RegistriIva set ContoIva='IVA' where 1=1", True)
        For Each Caso In {({"RegistrazioniPagSenzaScad", "RivaY", "1"}), ({"RegistrazioneCorrispettivi", "RIvaX", "2"}), ({"CertifRiten", "RIvaX", "3"})}
            Using A As New Aperta(Activator.CreateInstance(Programma.GetType("TalreDor." & Caso(0))))
                Assert.Equal(Caso(2), M(A.F, Caso(1)).Value)
                Assert.NotEqual("", M(M(A.F, Caso(1)), "Label2").Text)
            End Using
        Next
        Using A As New Aperta(New TalreDor.RegistrazioniIva)
            M(A.F, "RIvaX").Value = "1"
            Chiama(A.F, "PNuovo_Click", A.F, EventArgs.Empty)
            Assert.Equal("C", M(A.F, "CFPInte").Value)
            Assert.NotEqual("", M(A.F, "ContoInte").zRecordSource)
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Le tabelle pubbliche e di programma nei campi che le cercano, e il controllo dell'IBAN sulla nazione.
    <Fact>
    Public Sub Tabelle_SiTrovanoNeiCampiDelleFinestre()
        Dim Casi = {({"zzAnagrafiche", "IdPaese", "IT", "Italia"}), ({"zzAnagrafiche", "Provincia", "MI", "Milano"}),
                    ({"ImpostazioniFattElett", "RegimeFiscale", "RF01", "Ordinario"}), ({"zCodiciIva", "Natura", "N6.9", "Inversione contabile - altri casi"}),
                    ({"zCodiciPagamento", "ModoPagamento", "MP05", "Bonifico"}), ({"zCodiciPagamento", "Tipo", "03", "Ricevuta bancaria"}),
                    ({"zCodiciRiga", "TipoCassa", "TC22", "INPS"}), ({"zCodiciRitenute", "TipoRitenuta", "RT01", "Ritenuta persone fisiche"}),
                    ({"RegFatture", "StatoXml", "7000", "Scartata"}), ({"RegFatture", "AP", "A", "Scadenze attive"}),
                    ({"zCausaliArticoli", "RegimeDiCassa", "IN", "Incassi"}), ({"MovimentiPerProdottoNoCS", "CS", "S", "Scarico"})}
        For Each Caso In Casi
            Using A As New Aperta(Activator.CreateInstance(Programma.GetType("TalreDor." & Caso(0))))
                Assert.Equal(Caso(3), Trova(A.F, Caso(1), Caso(2)))
            End Using
        Next
        Using A As New Aperta(New TalreDor.RegFatture)
            M(A.F, "AnnoX").Value = 2026
            Chiama(A.F, "AnnoX_Trovato", 0L, "", "")
            Assert.Equal("Fattura", Trova(A.F, "Quadro", "TD01"))
        End Using
        Assert.True(Chiama(Programma.GetType("TalreDor.FunzioniComuni"), "TestIban", "IT60X0542811101000000123456", D.Db, False, False, False))
        Assert.Empty(D.Errori)
    End Sub

    ' I codici che il programma nomina: causali dei cespiti, tipi di file della riconciliazione
    ' bancaria, causali d'apertura, tipi utente (Utenti e diritti elenca l'utente col suo tipo).
    <Fact>
    Public Sub CodiciDiProgramma_LeFinestreLiTrovano()
        ' (zCespiti senza un cespite aperto: la causale letta dalla riga, senza la sua ricerca.)
        Using F As New TalreDor.zCespiti
            Dim Db As New MdbSQL.Mdb
            Db.Open(New MdbSQL.Mengine, D.Db.StrConn)
            Imposta(F, "db", Db)
            M(F, "Causale").Db = New MdbSQL.Mdb
            M(F, "Causale").Value = "100"
            M(F, "Importo").Value = 0
            Chiama(F, "CausaleTrovato")
            Assert.Equal("Importo Acquisto", M(F, "ImportoAltro").zCaption)
            Db.mClose()
        End Using
        Using A As New Aperta(New TalreDor.FrmRiconNew)
            Assert.Equal("File CBI da remote banking", Trova(A.F, "TipoImportRicon", "R000CBI"))
        End Using
        Dim Chiusura As New TalreDor.ChiusuraPatrimoniali1
        Chiusura.Init()
        Using A As New Aperta(Chiusura)
            Assert.Equal("Apertura conti", Trova(A.F, "CausaleApertura", "APE"))
            Assert.Equal("Apertura conti provvisoria", Trova(A.F, "CausaleApertura", "APEX"))
        End Using
        D.Db.Execute("insert into Upt (U, P, T, NUM) values ('MARIO', 'x', '100', 0)", True)
        Using A As New Aperta(New TalreDor.ImpostazioniUtenti)
            Assert.Equal("Amministratore", M(A.F, "GrigliaRighe").G1.Rows(0).Cells("Descrizione").Value)
            Assert.Equal("Amministratore secondario (fatture e bonifici)", Trova(A.F, "T", "200"))
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Eliminazione automatica quote amm.to 2026: le quote (causale 400, col nome che il programma
    ' cerca) dei due cespiti si tolgono, il costo resta.
    <Fact>
    Public Sub QuoteAmmortamento_EliminazioneAutomatica_TolgonoLaQuotaDiOgniCespite()
        D.Db.Execute("insert into Cespiti (Cod, Descrizione, Categoria, DataEntrInFunz, Costo, UltAnno, AmmCompl, Dismesso, NoAmm, Fisso) values ('CE1','Tornio','03','2026-01-10',1000,2026,0,0,0,0), ('CE2','Scrivania','04','2026-02-01',500,2026,0,0,0,0)", True)
        D.Db.Execute("insert into MovCesp_R (Cod, AnnoRiga, Causale, Posi, Importo, ImportoAgFisc, Perc) values ('CE1',2026,'100',1,1000,0,0), ('CE1',2026,'400',2,75,0,7.5), ('CE2',2026,'100',1,500,0,0), ('CE2',2026,'400',2,30,0,6)", True)
        Using A As New Aperta(New TalreDor.zCespiti)
            M(A.F, "AnnoEliminAut").Value = 2026
            RispondeSi(A.F)
            Chiama(A.F, "pEliminaQuote_Click", A.F, EventArgs.Empty)
        End Using
        Assert.Equal({"CE1 100", "CE2 100"}, D.Righe("select cod, causale from MovCesp_R order by cod, posi"))
    End Sub

    ' Ordini settimanali, il giorno G1 (Lunedì) scelto nella sua tendina: "Azzero quantità temporanee"
    ' azzera Qt1; "Esporta csv" mette la quantità normale (Qd1) sotto Lun e la temporanea sotto tLun.
    <Fact>
    Public Sub OrdiniSettimanali_AzzeraIlGiornoScelto_EsportaLaQuantitaNormaleSottoIlGiorno()
        D.Db.Execute("insert into OrdSett_r (Cfp, Conto, CodDest, Posi, CodiceRiga, Qd1, Qt1, Ckt1) values ('C','C90','',1,'PX',7,4,-1)", True)
        Dim Csv As String = IO.Path.Combine(D.Archivi, "ordini.csv")
        D.Risposte(Type.GetType("System.Windows.Forms.CommonDialog+DialogForm, System.Windows.Forms")) =
            Sub(X)
                Dim Campo = Function(Nome As String) GetType(FileDialog).GetField(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(M(X, "owner"))
                Campo("fileNameComboBox").Text = Csv
                Campo("openSaveButton").PerformClick()
            End Sub
        Using A As New Aperta(New TalreDor.zOrdiniSettimanali)
            M(A.F, "NGiorno").Value = "G1"
            RispondeSi(A.F)
            For Each Pulsante In {"pAzzeroTemporaneo_Click", "pVisualizza_Click", "pEsportaCsv_Click"}
                Chiama(A.F, Pulsante, A.F, EventArgs.Empty)
            Next
        End Using
        Dim Campi As String() = IO.File.ReadAllLines(Csv).Single(Function(R) R.Contains("C90")).Split(";"c)
        Assert.Equal({"7,00000", "0,00000"}, {Campi(4), Campi(13)})
    End Sub

    ' Emissione documenti: la fattura a cliente scarica il magazzino (il report per prodotto la legge),
    ' quella da fornitore carica, e il ddt nuovo è da fatturare.
    <Fact>
    Public Sub TipiDocumento_MovimentanoIlMagazzinoESiFatturano()
        Using A As New Aperta(New TalreDor.RegFatture)
            M(A.F, "AnnoX").Value = 2026
            For Each Caso In {({"C21", "S"}), ({"F21", "C"}), ({"C31", "S"})}
                M(A.F, "TipoDocX").Value = Caso(0)
                Assert.Equal(Caso(1), CType(A.F, TalreDor.RegFatture).CS)
            Next
            Chiama(A.F, "PNuovo_Click", A.F, EventArgs.Empty)
            Assert.True(M(A.F, "Fatturo").Value)
        End Using
        Assert.Empty(D.Errori)
    End Sub
End Class
