Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit

' L'avvio dopo l'installazione, dal codice di Start: con la cartella degli archivi impostata e completa
' (DittaEsempio.DIT e MPU ripristinati dal passo dell'installazione, sul sostituto di SQL Server),
' Start.New non apre il benvenuto e SelezioneDitta, la funzione che Start_Load chiama dopo il numero
' seriale, non apre l'installazione: la selezione della ditta apre DittaEsempio e riempie DbDitta.
Public Class StartTests
    Implements IClassFixture(Of Installati)

    Const Server As String = "Data Source=.\TiSqlExpress;Integrated Security=False;User Id=sa;Password=x"

    <Fact>
    Public Sub SelezioneDitta_ArchiviInstallati_ApreDittaEsempio()
        Dim Programma As Assembly = GetType(TalreDor.Start).Assembly
        Dim DirExe As String = Path.GetDirectoryName(Programma.Location)
        Dim Archivi As String = Path.Combine(Path.GetTempPath(), "Start.Tests")
        Dim Restore As MethodInfo = GetType(ConfrDb.FrmNewInstaller).GetMethod("RestoreFromBak", BindingFlags.NonPublic Or BindingFlags.Static)
        For Each D In {({"DittaEsempio.DIT", "Backup.bak", "JalroRen", "DittaEsempio.DIT"}), ({"TalreDor", "BackupMPU.bak", "MPU", "MPU"})}
            Directory.CreateDirectory(Path.Combine(Archivi, D(0)))
            Restore.Invoke(Nothing, {Server, Path.Combine(DirExe, D(1)), Path.Combine(Archivi, D(0)), D(3), D(2) & ".mdf", D(2) & ".ldf"})
        Next
        File.WriteAllText(Path.Combine(Archivi, "Db.ini"), Server)
        Dim Vecchi() As String = {GetSetting("TalreDor", "Cartelle", "DirTxt", ""),
                                  Registry.LocalMachine.OpenSubKey("SOFTWARE\WinCoge Evolution\TalreDor")?.GetValue("DirTxt", "")}
        SaveSetting("TalreDor", "Cartelle", "DirTxt", Archivi)
        ' L'utente sceglie la ditta proposta appena la selezione è pronta; un'installazione o un messaggio
        ' che attenderebbero l'utente si chiudono e se ne tiene il nome.
        Dim Attese As New List(Of String)
        Dim Apre As New Timer With {.Interval = 200}
        AddHandler Apre.Tick, Sub()
                                  For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                      If TypeOf F Is GeneralCls.SelezioneDitta AndAlso F.Enabled Then
                                          Apre.Stop()
                                          CType(F.Controls.Find("btApriLaDittaSelezionata", True)(0), Button).PerformClick()
                                      ElseIf TypeOf F Is ConfrDb.FrmNewInstaller OrElse F.GetType().Name = "MessageBoxForm" Then
                                          Attese.Add(F.GetType().Name & " " & F.Text)
                                          F.Close()
                                      End If
                                  Next
                              End Sub
        Try
            Console.SetIn(New StringReader(""))
            Dim S As TalreDor.Start = Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing).Start
            Apre.Start()
            Assert.True(GetType(TalreDor.Start).GetMethod("SelezioneDitta", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(S, {True}))
            Assert.Empty(Attese)

            Dim Ditta As GeneralCls.DbDitta = Programma.GetType("TalreDor.FunzioniComuni").GetField("DbDitta").GetValue(Nothing)
            Assert.Equal("DittaEsempio", Ditta.NomeDitta)
            Assert.Equal(Server & ";Initial Catalog=DittaEsempio.DIT", Ditta.StrConn)
            Assert.Equal(Archivi & "\DittaEsempio.DIT", Ditta.DirDittaCorrente)
            Assert.Equal("Talredor", S.Text)  ' dopo l'accesso (Ut) con la tabella Upt vuota
        Finally
            Apre.Dispose()
            SaveSetting("TalreDor", "Cartelle", "DirTxt", Vecchi(0))
            If Vecchi(1) <> "" Then Utility.Util.DirTxtScrive(Vecchi(1)) Else Registry.LocalMachine.OpenSubKey("SOFTWARE\WinCoge Evolution\TalreDor", True)?.DeleteValue("DirTxt", False)
        End Try
    End Sub
End Class
