Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Xunit

' Le classi di test condividono la finestra Start e FunzioniComuni.DbDitta: girano una dopo l'altra.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' La ditta aperta come dopo la selezione in Start: una copia di DittaEsempio.DIT (da Backup.bak) sul
' sostituto di SQL Server, con FunzioniComuni.DbDitta e Database_INIT riempiti come fa SelezioneDitta.
' Un thread risponde alle finestre modali con BeginInvoke sul loro thread (un Timer non scatta
' mentre Mono ridisegna di continuo i controlli trasparenti): chiude MsgBox e McMsgbox, tenendone
' il testo, e passa le altre finestre alla risposta data per il loro tipo.
Public Class Ditta
    Implements IDisposable

    Public Const Server As String = "Data Source=.\SQLEXPRESS;User ID=sa;Password=x"
    Public Shared ReadOnly Programma As Assembly = GetType(TalreDor.Start).Assembly
    Const Tutti As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    Public ReadOnly Nome As String = "TalreDorTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Public ReadOnly Archivi As String = Path.Combine(Path.GetTempPath(), Nome)
    Public ReadOnly Db As New MdbSQL.Mdb
    Public ReadOnly Messaggi As New List(Of String)
    Public ReadOnly Risposte As New Concurrent.ConcurrentDictionary(Of Type, Action(Of Form))
    Public ReadOnly Errori As New List(Of Exception)
    Private ReadOnly VecchioDirTxt As String = GetSetting("TalreDor", "Cartelle", "DirTxt", "")
    ' DirTxtLegge (da amministratore) riscrive la cartella anche in HKLM: Dispose rimette il valore di
    ' prima, o lo toglie se non c'era, perché ./start non trovi poi la cartella cancellata.
    Private Shared ReadOnly ChiaveHKLM As String = GetType(Utility.Util).GetField("SubKey", Tutti).GetValue(Nothing)
    Private ReadOnly VecchioHKLM As String = Registry.LocalMachine.OpenSubKey(ChiaveHKLM)?.GetValue("DirTxt")
    Private Fine As Boolean
    Private Shared MpuRipristinato As Boolean

    Private Shared ReadOnly DirExe As String = Path.GetDirectoryName(Programma.Location)
    Private Shared ReadOnly Restore As MethodInfo = GetType(ConfrDb.FrmNewInstaller).GetMethod("RestoreFromBak", Tutti)

    Public Sub New()
        Dim DirDitta As String = Path.Combine(Archivi, Nome & ".DIT")
        Directory.CreateDirectory(DirDitta)
        File.WriteAllText(Path.Combine(Archivi, "Db.ini"), Server)
        SaveSetting("TalreDor", "Cartelle", "DirTxt", Archivi)
        ' MPU (i modelli delle stampe) viene da BackupMPU.bak di questa versione, una volta per esecuzione:
        ' quello lasciato sul sostituto da una versione precedente avrebbe i suoi modelli. Va nella cartella
        ' di quello trovato, perché ./start non ne cerchi poi invano i file (e mostri l'installazione).
        If Not MpuRipristinato Then
            MpuRipristinato = True
            Ripristina("MPU", "BackupMPU.bak", "MPU", Path.Combine(Archivi, "TalreDor"))
        End If
        Restore.Invoke(Nothing, {Server, Path.Combine(DirExe, "Backup.bak"), DirDitta, Nome & ".DIT", Nome & ".mdf", Nome & ".ldf"})

        Dim D As GeneralCls.DbDitta = Programma.GetType("TalreDor.FunzioniComuni").GetField("DbDitta").GetValue(Nothing)
        D.DB = Server
        D.NomeDitta = Nome
        D.DirDittaCorrente = DirDitta
        D.DirArcDoc = Path.Combine(Archivi, Nome & ".ArcDoc")
        D.StrConn = Server & ";Initial Catalog=" & Nome & ".DIT"
        D.MpuStrConn = Server & ";Initial Catalog=MPU"
        D.DirTi = Archivi
        D.DirTalreDor = Path.Combine(Archivi, "TalreDor")
        Database.Database_INIT.connectionstring = D.StrConn
        Db.Open(New MdbSQL.Mengine, D.StrConn)
        AddHandler Application.ThreadException, Sub(s, e) Errori.Add(e.Exception)
        Call New Thread(AddressOf Risponde) With {.IsBackground = True}.Start()
    End Sub

    ''' <summary>Il database Catalogo dal suo backup di questa versione (File: il nome dei suoi file), nella
    ''' cartella di quello trovato sul sostituto, se no in Cartella.</summary>
    Public Shared Sub Ripristina(Catalogo As String, Bak As String, File As String, Cartella As String)
        Dim Mdf As Object = Sql("SELECT physical_name FROM sys.master_files WHERE database_id = DB_ID('" & Catalogo & "') AND file_id = 1")
        Restore.Invoke(Nothing, {Server, Path.Combine(DirExe, Bak), If(TypeOf Mdf Is String, Path.GetDirectoryName(Mdf), Cartella), Catalogo, File & ".mdf", File & ".ldf"})
    End Sub

    Private Sub Risponde()
        Dim Fatte As New HashSet(Of Form)
        Do Until Fine
            Thread.Sleep(200)
            Dim Aperte As Form()
            Try
                Aperte = Application.OpenForms.Cast(Of Form).ToArray
            Catch
                Continue Do
            End Try
            For Each F In Aperte.Where(Function(x) x.IsHandleCreated AndAlso Not Fatte.Contains(x))
                Dim Testo As FieldInfo = F.GetType().GetField("msgbox_text", Tutti)
                Dim Azione As Action(Of Form) = Nothing
                If TypeOf F Is BrariZa.McMsgBox.FrmMcMsgBox Then
                    Azione = Sub(x)
                                 Messaggi.Add(x.Controls(0).Text)
                                 x.Close()
                             End Sub
                ElseIf Testo IsNot Nothing Then
                    Azione = Sub(x)
                                 Messaggi.Add(Testo.GetValue(x))
                                 x.Close()
                             End Sub
                ElseIf Not Risposte.TryGetValue(F.GetType(), Azione) Then
                    Continue For
                End If
                Fatte.Add(F)
                F.BeginInvoke(Azione, F)
            Next
        Loop
    End Sub

    ''' <summary>I riquadri dei campi di ricerca (BrariZa.FrmMsgBox) si chiudono, e il loro testo va in Messaggi.</summary>
    Public Sub AnnotaFrmMsgBox()
        Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(F)
                                                  Messaggi.Add(M(F, "Label1").Text)
                                                  F.Close()
                                              End Sub
    End Sub

    ''' <summary>La prossima domanda (MessageBox) che F pone riceve Sì.</summary>
    Public Shared Sub RispondeSi(F As Form)
        F.BeginInvoke(Sub() Application.OpenForms.Cast(Of Form).Last(Function(x) x.GetType().Name = "MessageBoxForm").DialogResult = DialogResult.Yes)
    End Sub

    ''' <summary>La cartella scelta nel FolderBrowserDialog (la sua finestra, di Mono, lo tiene nel campo owner).</summary>
    Public Sub ScegliCartella(Cartella As String)
        Risposte(Type.GetType("System.Windows.Forms.CommonDialog+DialogForm, System.Windows.Forms")) =
            Sub(X)
                CType(M(X, "owner"), FolderBrowserDialog).SelectedPath = Cartella
                X.DialogResult = DialogResult.OK
            End Sub
    End Sub

    ''' <summary>Un membro non pubblico (controllo, campo) di una finestra del programma.</summary>
    Public Shared Function M(O As Object, Nome As String) As Object
        Dim P As PropertyInfo = O.GetType().GetProperty(Nome, Tutti)
        Return If(P IsNot Nothing, P.GetValue(O), O.GetType().GetField(Nome, Tutti).GetValue(O))
    End Function

    ''' <summary>La finestra principale Start, mostrata: le finestre figlie si mostrano solo in una principale
    ''' visibile. La ditta è già aperta, così la si mostra senza il suo Load (la selezione della ditta).</summary>
    Public Shared Function Principale() As Form
        Dim S As Form = Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Tutti).GetValue(Nothing).Start
        If Not S.Visible Then
            RemoveHandler S.Load, [Delegate].CreateDelegate(GetType(EventHandler), S, S.GetType().GetMethod("Start_Load", Tutti))
            S.Show()
        End If
        Return S
    End Function

    ''' <summary>Apre una finestra con la voce del menu di Start (il gestore del suo clic) e la restituisce.</summary>
    Public Shared Function Apre(Voce As String, Finestra As String) As Form
        ' Ogni lavoro comincia dalla finestra principale senza altre finestre aperte (anche le anteprime
        ' delle stampe fatte salvando un documento).
        Dim S As Form = Principale()
        For Each Figlia As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot S).ToArray
            Figlia.Close()
        Next
        Chiama(Principale(), Voce, Nothing, EventArgs.Empty)
        Apre = CallByName(Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Tutti).GetValue(Nothing), Finestra, CallType.Get)
        If Not Apre.Visible Then Throw New InvalidOperationException(Finestra & " non si è aperta")
    End Function

    ''' <summary>L'utente su una finestra: per ogni passo (nome, valore) un clic se il nome è un gestore
    ''' _Click, se no il valore nel campo. Restituisce i messaggi mostrati nel frattempo.</summary>
    Public Function Usa(F As Form, ParamArray Passi() As Object) As String
        Messaggi.Clear()
        For I = 0 To Passi.Length - 1 Step 2
            If Passi(I).EndsWith("_Click") Then Chiama(F, Passi(I), F, EventArgs.Empty) Else M(F, Passi(I)).Value = Passi(I + 1)
        Next
        Return String.Join(" | ", Messaggi)
    End Function

    ''' <summary>L'anteprima di stampa aperta per ultima: le righe dei dati che mostra (i campi scelti,
    ''' separati da uno spazio, dalle tabelle che li hanno); poi la chiude.</summary>
    Public Shared Function Anteprima(ParamArray Campi() As String) As String()
        Dim F As Form = Application.OpenForms.Cast(Of Form).Last(Function(x) x.GetType().Name = "FrmAnteprima")
        Dim Ds As DataSet = M(F, "Ds")
        F.Close()
        Return Ds.Tables.Cast(Of DataTable).Where(Function(T) Campi.All(Function(C) T.Columns.Contains(C))).
            SelectMany(Function(T) T.Rows.Cast(Of DataRow)).Select(Function(R) String.Join(" ", Campi.Select(Function(C) R(C)))).ToArray
    End Function

    ''' <summary>Le righe lette dalla ditta, ognuna coi valori separati da uno spazio.</summary>
    Public Function Righe(Testo As String) As String()
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(Db, Testo)
        Righe = Rs.GetDataTable().Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray
        Rs.Dispose()
    End Function

    Public Shared Sub Imposta(O As Object, Nome As String, Valore As Object)
        O.GetType().GetField(Nome, Tutti).SetValue(O, Valore)
    End Sub

    ''' <summary>Un metodo non pubblico, per esempio il gestore del clic su un pulsante.</summary>
    Public Shared Function Chiama(O As Object, Nome As String, ParamArray Argomenti() As Object) As Object
        Dim T As Type = If(TypeOf O Is Type, O, O.GetType())
        Return T.GetMethod(Nome, Tutti).Invoke(If(TypeOf O Is Type, Nothing, O), Argomenti)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Le finestre lasciate aperte (da un test fallito) terrebbero aperta la ditta; Start mostrata
        ' si chiude qui (chiusa dal finalizzatore, a display già chiuso, darebbe errore).
        Dim S As Form = Application.OpenForms.OfType(Of TalreDor.Start).FirstOrDefault()
        For Each Figlia As Form In If(S?.MdiChildren, {})
            Figlia.Close()
        Next
        S?.Close()
        Fine = True
        Db.mClose()
        SaveSetting("TalreDor", "Cartelle", "DirTxt", VecchioDirTxt)
        If VecchioHKLM IsNot Nothing Then
            Utility.Util.DirTxtScrive(VecchioHKLM)
        Else
            Registry.LocalMachine.OpenSubKey(ChiaveHKLM, True)?.DeleteValue("DirTxt", False)
        End If
        ' zCommesse non chiude la sua connessione, e le chiuse restano nel pool (con le transazioni
        ' lasciate aperte da un errore): si chiudono qui con le altre rimaste.
        SqlClient.SqlConnection.ClearAllPools()
        Sql("ALTER DATABASE [" & Nome & ".DIT] SET SINGLE_USER WITH ROLLBACK IMMEDIATE")
        Sql("IF DB_ID(N'" & Nome & ".DIT') IS NOT NULL DROP DATABASE [" & Nome & ".DIT]")
        Directory.Delete(Archivi, True)
    End Sub

    Private Shared Function Sql(Testo As String) As Object
        Using Cn As New SqlClient.SqlConnection(Server)
            Cn.Open()
            Return New SqlClient.SqlCommand(Testo, Cn).ExecuteScalar()
        End Using
    End Function
End Class
