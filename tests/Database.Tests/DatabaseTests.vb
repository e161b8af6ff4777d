Imports System.IO
Imports System.Reflection
Imports MdbSQL
Imports Xunit

' DittaEsempio.DIT e MPU dai Backup.bak / BackupMPU.bak che il programma porta accanto all'exe, sul
' sostituto di SQL Server (stubs/SqlServer, avviato da tests/run).
Public Class DatabaseTests
    Implements IClassFixture(Of Installati)

    ''' <summary>
    ''' Connection string shared by the restore, both tests and Schema; every use appends ";Initial
    ''' Catalog=" and a database name to it, so it must not carry a catalog of its own.
    ''' </summary>
    Const Server As String = "Data Source=.\SQLEXPRESS;Integrated Security=False;User Id=sa;Password=x"
    ''' <summary>
    ''' The folder of the test assembly: the two .bak files and TalreDor.exe are read from here.
    ''' </summary>
    Shared ReadOnly DirExe As String = Path.GetDirectoryName(GetType(DatabaseTests).Assembly.Location)
    ''' <summary>
    ''' A fixed folder under the temp path, reused from run to run; the restored databases keep
    ''' their files in subfolders of it, and the second test also writes Db.ini here.
    ''' </summary>
    Shared ReadOnly Archivi As String = Path.Combine(Path.GetTempPath(), "Database.Tests")
    ''' <summary>
    ''' Set only after both restores have finished, so if a restore throws, the flag stays False and
    ''' the next test tries again.
    ''' </summary>
    Shared Ripristinati As Boolean

    ' Il ripristino della nuova installazione (FrmNewInstaller.RestoreBothDatabases), una volta sola.
    Private Shared Sub Ripristina()
        ' The lock and the flag together run the restore once per test process, even if tests call
        ' it at the same time; the shared read-only Archivi string serves as the lock object.
        SyncLock Archivi
            If Ripristinati Then Return
            ' RestoreFromBak is non-public and static, so it is reached through reflection; if it
            ' is renamed or its signature changes, GetMethod returns Nothing or Invoke fails with
            ' a mismatched argument list.
            Dim Restore As MethodInfo = GetType(ConfrDb.FrmNewInstaller).GetMethod("RestoreFromBak", BindingFlags.NonPublic Or BindingFlags.Static)
            ' Each array holds the subfolder, the backup file, the base name of the .mdf/.ldf
            ' files and the database name; for example, the second restores BackupMPU.bak into
            ' Archivi\TalreDor as database MPU with files MPU.mdf and MPU.ldf.
            For Each D In {({"DittaEsempio.DIT", "Backup.bak", "JalroRen", "DittaEsempio.DIT"}), ({"TalreDor", "BackupMPU.bak", "MPU", "MPU"})}
                Dim Dir As String = Path.Combine(Archivi, D(0))
                Directory.CreateDirectory(Dir)
                ' The backup is copied into the target folder first, with overwrite on so that a
                ' copy left by an earlier run does not make File.Copy throw; the restore reads the
                ' copy.
                File.Copy(Path.Combine(DirExe, D(1)), Path.Combine(Dir, D(1)), True)
                ' Arguments, in order: server, backup path, target folder, database name, data
                ' file name and log file name.
                Restore.Invoke(Nothing, {Server, Path.Combine(Dir, D(1)), Dir, D(3), D(2) & ".mdf", D(2) & ".ldf"})
            Next
            Ripristinati = True
        End SyncLock
    End Sub

    <Fact>
    Public Sub Ripristino_CreaDittaEsempioEMpu_VerUgualeAlProgramma()
        Ripristina()
        Dim Db As New Mdb
        ' Reads through the program's own MdbSQL layer rather than SqlClient, so the check covers
        ' the path the program uses.
        Db.Open(New Mengine, Server & ";Initial Catalog=DittaEsempio.DIT")
        Try
            ' The version stamped on the program's assembly must match General/Ver as the program
            ' reads it from the restored database.
            Dim Ver As Version = AssemblyName.GetAssemblyName(Path.Combine(DirExe, "TalreDor.exe")).Version
            Assert.Equal(Ver.ToStringVer(), New GeneralCls.GeneralCls().ReadINIfile(Db, "General", "Ver", ""))
            Dim Rs As New Recordset
            ' The three-part name reaches MPU from a DittaEsempio.DIT connection, so both
            ' databases must be on the same server; NoMatch false means at least one report row of
            ' that Tipo exists.
            Rs.Open(Db, "select * from Mpu.Dbo.Report where Tipo='StScadxConto'")
            Assert.False(Rs.NoMatch)
            Rs.Dispose()
            ' Le viste del backup si creano tutte: ogni tabella e vista si legge.
            Schema("DittaEsempio.DIT", True)
            Schema("MPU", True)
        Finally
            ' The connection is closed even when an assertion fails.
            Db.mClose()
        End Try
    End Sub

    ' Una ditta nuova si fa da DittaEsempio con BACKUP + RESTORE (CreazioneNuovaDitta) e si aggiorna con
    ' ConfrontaUnaDitta dalla versione scritta in INIFILE (SelezioneDitta): su una copia fresca non
    ' cambia nulla, e non mostra messaggi d'errore.
    <Fact>
    Public Sub ConfrontaUnaDitta_CopiaDiDittaEsempio_NienteDaCambiare()
        Ripristina()
        ' Eight hex digits of a GUID give a name such as DbTest1a2b3c4d.DIT, so a database left by
        ' a failed run never blocks the next one.
        Dim Nome As String = "DbTest" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".DIT"
        Dim Dir As String = Path.Combine(Archivi, Nome)
        Directory.CreateDirectory(Dir)
        Dim Db As New Mdb
        Db.Open(New Mengine, Server & ";Initial Catalog=DittaEsempio.DIT")
        ' The current value is kept so that the Finally block can put it back after the test
        ' points DirTxt at Archivi.
        Dim VecchioDirTxt As String = GetSetting("TalreDor", "Cartelle", "DirTxt", "")
        ' ConfrontaUnaDitta (da amministratore) riscrive la cartella anche in HKLM: si rimette dopo.
        Dim VecchioHKLM As String = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WinCoge Evolution\TalreDor")?.GetValue("DirTxt", "")
        Dim Messaggi As New List(Of String)
        ' A Windows Forms timer ticks only while a message loop runs on this thread, such as the
        ' loop that a modal message box starts inside ConfrontaUnaDitta; each tick records and
        ' closes every open form.
        Dim Chiude As New Timer With {.Interval = 200}
        AddHandler Chiude.Tick, Sub()
                                    ' OpenForms is copied to an array first, because closing a
                                    ' form removes it from the collection being enumerated.
                                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                        ' Il testo di un MsgBox sotto Mono.
                                        Messaggi.Add(If(F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(F), F.Text))
                                        F.Close()
                                    Next
                                End Sub
        Try
            ' FORMAT and INIT overwrite any backup set already in the file, so the copy always
            ' comes from the current source.
            Db.Execute("BACKUP DATABASE [DittaEsempio.DIT] TO  DISK = N'" & Dir & "\backup.bak' WITH FORMAT, INIT,  NAME = N'" & Nome & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10", True)
            ' MOVE places the logical files WinCoge and WinCoge_log in the test folder; the
            ' restore fails if the backup uses other logical names.
            Db.Execute("RESTORE DATABASE [" & Nome & "] FROM  DISK = N'" & Dir & "\backup.bak' WITH  FILE = 1,  MOVE N'WinCoge' TO N'" & Dir & "\WinCoge.mdf',  MOVE N'WinCoge_log' TO N'" & Dir & "\WinCoge.ldf',  NOUNLOAD,  STATS = 5", True)
            Dim Prima As String = Schema(Nome)
            ' The copy must match its source before the comparison runs, so any later difference
            ' can only come from ConfrontaUnaDitta.
            Assert.Equal(Schema("DittaEsempio.DIT"), Prima)
            Dim D As New Mdb
            D.Open(New Mengine, Server & ";Initial Catalog=" & Nome)
            ' The comparison starts from the version that the copy itself records in INIFILE, as
            ' the program does when a company is selected.
            Dim VerDB As Version = New GeneralCls.GeneralCls().ReadINIfile(D, "General", "Ver", "").ToVersion()
            D.mClose()
            ' Compatta apre il server con la prima riga di Db.ini della cartella archivi.
            SaveSetting("TalreDor", "Cartelle", "DirTxt", Archivi)
            ' The file holds only the connection string, so its first line is Server.
            File.WriteAllText(Path.Combine(Archivi, "Db.ini"), Server)
            ' Started just before the call so that only dialogs raised by the comparison are
            ' collected.
            Chiude.Start()
            Using Confr As New ConfrDb.ConfrDb
                Confr.ConfrontaUnaDitta(Server & ";Initial Catalog=" & Nome, Archivi, VerDB)
            End Using
            Assert.Empty(Messaggi)
            ' The whole Schema text is compared, so a changed column, row count or index fails the
            ' test.
            Assert.Equal(Prima, Schema(Nome))
        Finally
            Chiude.Dispose()
            SaveSetting("TalreDor", "Cartelle", "DirTxt", VecchioDirTxt)
            ' If there was no machine-wide value before, it is removed; passing False to
            ' DeleteValue keeps it from throwing when the value is already missing.
            If VecchioHKLM <> "" Then Utility.Util.DirTxtScrive(VecchioHKLM) Else Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WinCoge Evolution\TalreDor", True)?.DeleteValue("DirTxt", False)
            ' DB_ID guards the drop, so cleanup still works when the backup or restore failed
            ' before the database existed.
            Db.Execute("IF DB_ID(N'" & Nome & "') IS NOT NULL DROP DATABASE [" & Nome & "]", True)
            Db.mClose()
            ' The folder is deleted last, after the drop has released the .mdf/.ldf files inside
            ' it.
            Directory.Delete(Dir, True)
        End Try
    End Sub

    ' Colonne di tabelle e viste, righe e indici di ogni tabella; con Leggi, ogni tabella e vista si legge.
    Private Shared Function Schema(Nome As String, Optional Leggi As Boolean = False) As String
        Dim S As New System.Text.StringBuilder
        Using Cn As New SqlClient.SqlConnection(Server & ";Initial Catalog=" & Nome)
            Cn.Open()
            ' Sorting by table and column makes the output stable; a DBNull column value appends
            ' as empty text.
            Using R = New SqlClient.SqlCommand("SELECT TABLE_NAME, COLUMN_NAME, DATA_TYPE, IS_NULLABLE, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE FROM INFORMATION_SCHEMA.COLUMNS ORDER BY TABLE_NAME, COLUMN_NAME", Cn).ExecuteReader()
                While R.Read()
                    For i = 0 To R.FieldCount - 1 : S.Append(R(i)).Append("|") : Next
                    S.AppendLine()
                End While
            End Using
            ' The "Tables" collection also lists views (TABLE_TYPE "VIEW"); sorting by name fixes
            ' the order of the row and index lines.
            For Each T As DataRow In Cn.GetSchema("Tables").Select("", "TABLE_NAME")
                ' Reading one row of every table and view makes a view that references missing
                ' objects throw here; the filled DataTable is discarded.
                If Leggi Then Call New SqlClient.SqlDataAdapter("SELECT TOP 1 * FROM [" & T("TABLE_NAME") & "]", Cn).Fill(New DataTable)
                If T("TABLE_TYPE") = "VIEW" Then Continue For
                ' For a table Anni with 3 rows, this appends "Anni righe 3".
                S.Append(T("TABLE_NAME")).Append(" righe ").AppendLine(New SqlClient.SqlCommand("SELECT COUNT(*) FROM [" & T("TABLE_NAME") & "]", Cn).ExecuteScalar().ToString())
                ' The restriction array is catalog, owner and table; Nothing leaves the first two
                ' unfiltered.
                For Each I As DataRow In Cn.GetSchema("IndexColumns", {Nothing, Nothing, T("TABLE_NAME")}).Rows
                    S.Append(T("TABLE_NAME")).Append(" indice ").Append(I("constraint_name")).Append(" ").AppendLine(I("column_name"))
                Next
            Next
        End Using
        Return S.ToString()
    End Function

End Class
