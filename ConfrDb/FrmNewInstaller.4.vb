' Restores a SQL Server database from a .bak file and drives the installer's progress display and
' help links. RestoreFromBak checks the backup and target folder, reads the logical file names
' (and, if no name was given, the database name) from the backup, drops any database of the same
' name, then tries RESTORE ... WITH MOVE up to three ways: the target folder with the names read
' from the backup, the target folder with hard-coded names, and the instance default folders
' returned by GetInstanceDefaultPaths. Each SQL statement runs on a connection opened just for it,
' either through ExecNonQuery or inside the reading helper itself. Two timers share form state:
' TimerAnimation eases progressBar toward targetProgress, and TimerProgress shows the next entry
' of rotatingMessages, filled by PrepareRotatingMessages, while isInstalling is set. The link
' handlers open a support mail, the manual or the website through Utility.Util.ApriConSistema.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Principal
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Button
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Imports System.Text
Imports System.Net.Mail
Imports SevenZip
Imports System.Linq
Partial Public Class FrmNewInstaller
    Inherits Form

#Region "Controlli UI aggiuntivi"

    ' FLAG PER GESTIRE LO STATO DI INSTALLAZIONE
#End Region

#Region "Supporto Ripristino BAK"
    ''' <summary>
    ''' Restores bakPath as database newDatabaseName, with its data and log files named dataFileName
    ''' and logFileName inside targetDir. A blank targetDir means the backup's own folder, and a
    ''' blank database name means the name stored in the backup header. Most intermediate failures
    ''' are only logged. The method throws only when the backup is missing, the target folder cannot
    ''' be made, or every restore attempt fails, in which case the last restore error is rethrown.
    ''' </summary>
    Private Shared Sub RestoreFromBak(
    ByVal sqlConn As String,
    ByVal bakPath As String,
    ByVal targetDir As String,
    ByVal newDatabaseName As String,
    ByVal dataFileName As String,
    ByVal logFileName As String
)
        ' === LOG DI INIZIO ===
        WriteToLog($"RestoreFromBak: INIZIO restore. bakPath={bakPath}; targetDir={targetDir}; db={newDatabaseName}; data={dataFileName}; log={logFileName}")

        ' This is the one hard precondition checked before any SQL runs, so a wrong path fails
        ' fast with the path attached to the exception.
        If Not File.Exists(bakPath) Then Throw New FileNotFoundException("Backup non trovato", bakPath)
        ' Example: bakPath C:\Bk\ditta.bak with an empty targetDir gives targetDir C:\Bk, so the
        ' restored files sit next to the backup.
        If String.IsNullOrWhiteSpace(targetDir) Then targetDir = Path.GetDirectoryName(bakPath)

        ' === LOG DEBUG PERMESSI DIRECTORY ===
        If Not Directory.Exists(targetDir) Then
            ' Creation can fail while the folder still ends up existing, for example when another
            ' process creates it at the same moment. For that reason the catch checks again before
            ' deciding to throw.
            Try
                Directory.CreateDirectory(targetDir)
                WriteToLog($"RestoreFromBak: Directory target creata: {targetDir}")
            Catch ex As Exception
                WriteToLog($"RestoreFromBak: ERRORE creazione directory {targetDir}: {ex.Message}")
                ' The exception is raised only when the folder is really absent; an error with the
                ' folder present is just logged.
                If Not Directory.Exists(targetDir) Then
                    Throw New Exception($"Impossibile creare la directory target: {targetDir}", ex)
                Else
                    WriteToLog($"RestoreFromBak: Directory {targetDir} esiste comunque (creata da altro processo?)")
                End If
            End Try
        Else
            WriteToLog($"RestoreFromBak: Directory target già esistente: {targetDir}")
        End If

        ' === VERIFICA FINALE DIRECTORY ===
        If Not Directory.Exists(targetDir) Then
            ' This guard still matters after the creation block, because that block can finish
            ' without throwing and without leaving the folder in place.
            Throw New DirectoryNotFoundException($"Directory target non esistente dopo tentativo di creazione: {targetDir}")
        End If

        ' === TEST PERMESSI SCRITTURA ===
        Try
            ' The test file checks that this process can write to targetDir. The RESTORE itself
            ' writes through the SQL Server service, so success here does not prove the server can
            ' write there too. A failure is only logged as a warning.
            Dim testFile As String = Path.Combine(targetDir, "test_permissions.tmp")
            File.WriteAllText(testFile, "test")
            File.Delete(testFile)
            WriteToLog($"RestoreFromBak: Permessi directory verificati: {targetDir}")
        Catch ex As Exception
            WriteToLog($"RestoreFromBak: Warning - possibile problema permessi directory {targetDir}: {ex.Message}")
        End Try

        ' These are the physical paths used by the first two restore attempts and, when the
        ' instance reports no default folder, by the third attempt as well.
        Dim dataPath = Path.Combine(targetDir, dataFileName)
        Dim logPath = Path.Combine(targetDir, logFileName)
        ' Single quotes are doubled so the path can sit inside an N'...' literal. Example:
        ' C:\Bk's\a.bak becomes C:\Bk''s\a.bak.
        Dim bakEsc = bakPath.Replace("'", "''")

        ' === 1) Trova logical names nel .bak (se la lettura fallisce usa quelli noti)
        Dim logical As LogicalNames = Nothing

        ' DB name finale (se non specificato, prendo dall'header del bak)
        Dim targetDbName = newDatabaseName
        ' The logical names and the header name are read in the same Try. If the header read
        ' throws after the names were read, the catch replaces them with the fallback pair and
        ' targetDbName stays as it was passed in.
        Try
            logical = GetLogicalNames(sqlConn, bakEsc)
            If String.IsNullOrWhiteSpace(targetDbName) Then
                targetDbName = GetDbNameFromHeader(sqlConn, bakEsc)
            End If
            WriteToLog($"RestoreFromBak: Logical names dal bak -> Data='{logical.Data}', Log='{logical.Log}'")
        Catch ex As Exception
            WriteToLog($"RestoreFromBak: lettura logical names fallita: {ex.Message}")
            ' The fallback pair is picked by a case-insensitive test for MPU in the database name.
            ' Example: ditta_mpu1 upper-cases to DITTA_MPU1, which contains MPU, so the MPU /
            ' MPU_log pair is used; any other name gets the WinCoge / WinCoge_log pair.
            If Not String.IsNullOrWhiteSpace(targetDbName) AndAlso targetDbName.ToUpperInvariant().Contains("MPU") Then
                logical = New LogicalNames With {.Data = "MPU", .Log = "MPU_log"}
            Else
                logical = New LogicalNames With {.Data = "WinCoge", .Log = "WinCoge_log"}
            End If
            WriteToLog($"RestoreFromBak: uso fallback logical names -> Data='{logical.Data}', Log='{logical.Log}'")
        End Try

        ' Nome del database come identificatore tra parentesi quadre
        Dim dbIdent As String = If(targetDbName, "").Replace("]", "]]")

        ' === 2) PRIMA DI TUTTO: DROP DEL DATABASE ESISTENTE PER EVITARE CONFLITTI
        Try
            ' Impostazione l'opzione SQL prima del DROP per chiudere le connessioni
            Dim setSingleUserSql = $"IF DB_ID(N'{EscapeSql(targetDbName)}') IS NOT NULL BEGIN " &
                                  $"ALTER DATABASE [{dbIdent}] SET SINGLE_USER WITH ROLLBACK IMMEDIATE; " &
                                  $"END"
            ' The IF DB_ID guard makes this a no-op when no such database exists. WITH ROLLBACK
            ' IMMEDIATE disconnects other sessions so the DROP is not blocked. The name goes in as
            ' a bracketed identifier with ] doubled, so a]b becomes [a]]b].
            ExecNonQuery(sqlConn, setSingleUserSql)

            ' Breve attesa per permettere la chiusura delle connessioni
            Thread.Sleep(200)

            ' Drop del database
            Dim dropSql = $"IF DB_ID(N'{EscapeSql(targetDbName)}') IS NOT NULL BEGIN DROP DATABASE [{dbIdent}]; END"
            ' The DROP is guarded by IF DB_ID, so a missing database is not an error. Any failure
            ' in this cleanup block goes to the catch at the end of the block and does not stop
            ' the restore.
            ExecNonQuery(sqlConn, dropSql)
            WriteToLog($"RestoreFromBak: Database {targetDbName} eliminato se presente")

            ' Attesa generosa per rilascio file
            Thread.Sleep(500)

            ' Tentativo di eliminare i file fisici se esistono ancora
            Dim maxTentativi As Integer = 3
            ' This removes leftover files that would clash with the MOVE targets. It makes up to
            ' three tries, sleeping 300 ms after each failed delete, and stops at the first
            ' success. When the file is absent, all three passes simply find nothing to do.
            For i As Integer = 0 To maxTentativi - 1
                Try
                    If File.Exists(dataPath) Then
                        File.Delete(dataPath)
                        WriteToLog($"RestoreFromBak: File fisico esistente eliminato: {dataPath}")
                        Exit For
                    End If
                Catch ex As Exception
                    ' On the last try the failure is logged and the loop ends, leaving the restore
                    ' to meet the file, where REPLACE may still overwrite it.
                    If i = maxTentativi - 1 Then
                        WriteToLog($"RestoreFromBak: Warning - impossibile eliminare {dataPath} dopo {maxTentativi} tentativi: {ex.Message}")
                    Else
                        Thread.Sleep(300)
                    End If
                End Try
            Next

            ' This is the same three-try delete as above, applied to the log file path.
            For i As Integer = 0 To maxTentativi - 1
                Try
                    If File.Exists(logPath) Then
                        File.Delete(logPath)
                        WriteToLog($"RestoreFromBak: File fisico esistente eliminato: {logPath}")
                        Exit For
                    End If
                Catch ex As Exception
                    If i = maxTentativi - 1 Then
                        WriteToLog($"RestoreFromBak: Warning - impossibile eliminare {logPath} dopo {maxTentativi} tentativi: {ex.Message}")
                    Else
                        Thread.Sleep(300)
                    End If
                End Try
            Next

            ' Verifica aggiuntiva per assicurarsi che il database sia effettivamente droppato
            Using conn As New SqlClient.SqlConnection(sqlConn)
                ' The DB_ID query returns NULL once the database is gone. If it is still listed,
                ' the code logs and waits one extra second but does not fail.
                conn.Open()
                Using cmd As New SqlClient.SqlCommand($"SELECT DB_ID(N'{EscapeSql(targetDbName)}')", conn)
                    Dim dbCheck = cmd.ExecuteScalar()
                    If dbCheck IsNot Nothing AndAlso Not IsDBNull(dbCheck) Then
                        WriteToLog($"RestoreFromBak: Warning - Database {targetDbName} ancora presente dopo DROP, attendo...")
                        Thread.Sleep(1000) ' Attesa aggiuntiva
                    End If
                End Using
            End Using

        Catch ex As Exception
            ' Cleanup errors are only logged. The restore below uses REPLACE, so it can still
            ' overwrite an existing database of that name.
            WriteToLog($"RestoreFromBak: Warning durante cleanup database esistente: {ex.Message}")
        End Try

        ' === 3) RESTORE: prima proviamo con il percorso target, poi fallback ===
        Dim restoreOk As Boolean = False
        ' Each failed attempt overwrites lastError, so the exception rethrown at the end comes
        ' from the last attempt made.
        Dim lastError As Exception = Nothing

        ' PRIMA PROVA: Usa esattamente i percorsi di targetDir che abbiamo gia' validato
        Try
            WriteToLog($"RestoreFromBak: Prima prova con targetDir: {dataPath}, {logPath}")
            ' MOVE maps each logical file in the backup to a physical path. REPLACE lets the
            ' restore overwrite an existing database or files, and STATS = 5 makes the server
            ' report progress every 5 percent.
            Dim restoreSql1 =
            $"RESTORE DATABASE [{dbIdent}] FROM DISK = N'{bakEsc}' " &
            $"WITH MOVE N'{EscapeSql(logical.Data)}' TO N'{dataPath.Replace("'", "''")}', " &
            $"MOVE N'{EscapeSql(logical.Log)}' TO N'{logPath.Replace("'", "''")}', REPLACE, STATS = 5;"
            WriteToLog($"RestoreFromBak: SQL1={restoreSql1}")
            ExecNonQuery(sqlConn, restoreSql1)
            restoreOk = True
            WriteToLog($"RestoreFromBak: SUCCESSO restore in {dataPath} e {logPath}")
        Catch ex As Exception
            WriteToLog($"RestoreFromBak: FALLIMENTO primo tentativo su {dataPath}/{logPath}: {ex.Message}")
            lastError = ex

            ' === 3b) PRIMA DEL FALLBACK: prova con logical names noti
            Try
                ' The second attempt runs even when the first already used the fallback pair. It
                ' helps when the backup was readable but its names did not work with the target
                ' paths.
                Dim knownData As String
                Dim knownLog As String

                ' The same MPU test as the fallback above decides the pair, so the two places must
                ' stay in step.
                If Not String.IsNullOrWhiteSpace(targetDbName) AndAlso targetDbName.ToUpperInvariant().Contains("MPU") Then
                    knownData = "MPU"
                    knownLog = "MPU_log"
                Else
                    knownData = "WinCoge"
                    knownLog = "WinCoge_log"
                End If

                ' These names are hard-coded literals, so they are put into the statement without
                ' EscapeSql.
                Dim restoreSql1b =
            $"RESTORE DATABASE [{dbIdent}] FROM DISK = N'{bakEsc}' " &
            $"WITH MOVE N'{knownData}' TO N'{dataPath.Replace("'", "''")}', " &
            $"MOVE N'{knownLog}' TO N'{logPath.Replace("'", "''")}', REPLACE, STATS = 5;"
                WriteToLog($"RestoreFromBak: SQL1b={restoreSql1b}")
                ExecNonQuery(sqlConn, restoreSql1b)
                restoreOk = True
                WriteToLog($"RestoreFromBak: SUCCESSO restore usando logical names noti in {dataPath} e {logPath}")

            Catch ex2 As Exception
                WriteToLog($"RestoreFromBak: FALLIMENTO restore con logical names noti: {ex2.Message}")
                lastError = ex2


                ' FALLBACK FINALE: usa percorsi di default dell'istanza SQL
                Dim def = GetInstanceDefaultPaths(sqlConn)
                ' The helper returns a tuple whose items may both be Nothing when neither query
                ' worked; the paths below then fall back to the target folder.
                If def IsNot Nothing Then
                    Dim defDataDir = def.Item1
                    Dim defLogDir = def.Item2
                    WriteToLog($"RestoreFromBak: Default dataDir={defDataDir}, logDir={defLogDir}")

                    ' Assicuriamoci che esistano (se la directory e' accessibile)
                    Try
                        ' The folders are the ones the SQL Server instance reports. Creating them
                        ' here touches the local file system only, and a failure is merely logged.
                        If Not String.IsNullOrWhiteSpace(defDataDir) AndAlso Not Directory.Exists(defDataDir) Then Directory.CreateDirectory(defDataDir)
                        If Not String.IsNullOrWhiteSpace(defLogDir) AndAlso Not Directory.Exists(defLogDir) Then Directory.CreateDirectory(defLogDir)
                    Catch ex3 As Exception
                        WriteToLog($"RestoreFromBak: Directory.CreateDirectory fallback fallita: {ex3.Message}")
                    End Try

                    ' A blank default folder falls back to the target-folder path. Example:
                    ' defDataDir D:\SQLData with dataFileName ditta.mdf gives
                    ' D:\SQLData\ditta.mdf.
                    Dim dataPath2 As String = If(Not String.IsNullOrWhiteSpace(defDataDir), Path.Combine(defDataDir, dataFileName), dataPath)
                    Dim logPath2 As String = If(Not String.IsNullOrWhiteSpace(defLogDir), Path.Combine(defLogDir, logFileName), logPath)

                    Try
                        Dim restoreSql2 =
                        $"RESTORE DATABASE [{dbIdent}] FROM DISK = N'{bakEsc}' " &
                        $"WITH MOVE N'{EscapeSql(logical.Data)}' TO N'{dataPath2.Replace("'", "''")}', " &
                        $"MOVE N'{EscapeSql(logical.Log)}' TO N'{logPath2.Replace("'", "''")}', REPLACE, STATS = 5;"
                        WriteToLog($"RestoreFromBak: SQL2={restoreSql2}")
                        ExecNonQuery(sqlConn, restoreSql2)
                        restoreOk = True
                        WriteToLog($"RestoreFromBak: SUCCESSO fallback restore in {dataPath2} e {logPath2}")
                    Catch ex4 As Exception
                        WriteToLog($"RestoreFromBak: FALLIMENTO restore anche in fallback default dir: {ex4.Message}")
                        lastError = ex4
                    End Try
                Else
                    WriteToLog("RestoreFromBak: Nessun default dataPath/logPath disponibile. Restore impossibile.")
                End If
            End Try
        End Try

        ' Reached only when none of the attempts set restoreOk. The log lists the target paths and
        ' the last error message, and then that exception is thrown to the caller.
        If Not restoreOk Then
            WriteToLog($"RestoreFromBak: ERRORE FINALE, impossibile ripristinare il database '{targetDbName}'. Path tentati: {dataPath}; default istanza; Errore: {If(lastError Is Nothing, "---", lastError.Message)}")
            ' If restore diventa impossibile, propaghiamo errore
            Throw lastError
        End If

        ' Ripristina multi-user (per sicurezza)
        ExecNonQuery(sqlConn, $"ALTER DATABASE [{dbIdent}] SET MULTI_USER;")
    End Sub


    ''' <summary>
    ''' Returns (data folder, log folder) for the instance. It first asks SERVERPROPERTY, and if
    ''' that gives nothing usable it derives the folders from the files of master. The tuple itself
    ''' is returned in every case, with items that may be empty or Nothing.
    ''' </summary>
    Private Shared Function GetInstanceDefaultPaths(ByVal sqlConn As String) As Tuple(Of String, String)
        ' Primo tentativo con SERVERPROPERTY
        Try
            ' The CAST to nvarchar lets GetString read the sql_variant values that SERVERPROPERTY
            ' returns; a property unknown to the server comes back as NULL.
            Dim sql = "SELECT CAST(SERVERPROPERTY('InstanceDefaultDataPath') AS nvarchar(4000)) AS DataPath, " &
                  "CAST(SERVERPROPERTY('InstanceDefaultLogPath') AS nvarchar(4000)) AS LogPath"
            Using conn As New SqlClient.SqlConnection(sqlConn)
                Using cmd As New SqlClient.SqlCommand(sql, conn)
                    conn.Open()
                    Using rd = cmd.ExecuteReader()
                        If rd.Read() Then
                            Dim dataDir As String = If(rd.IsDBNull(0), Nothing, rd.GetString(0))
                            If dataDir Is Nothing Then dataDir = ""
                            Dim logDir As String = If(rd.IsDBNull(1), Nothing, rd.GetString(1))
                            If logDir Is Nothing Then logDir = ""
                            ' The first query's result is accepted as soon as either folder is
                            ' non-blank, so one item may be an empty string. The caller treats an
                            ' empty string like a missing folder.
                            If Not String.IsNullOrWhiteSpace(dataDir) OrElse Not String.IsNullOrWhiteSpace(logDir) Then
                                ' Pulisci eventuali slash finali
                                Try
                                    ' GetFullPath normalises the trimmed text. If it throws, the
                                    ' catch swallows the error and keeps whatever values were
                                    ' already assigned.
                                    If Not String.IsNullOrWhiteSpace(dataDir) Then dataDir = Path.GetFullPath(dataDir.Trim())
                                    If Not String.IsNullOrWhiteSpace(logDir) Then logDir = Path.GetFullPath(logDir.Trim())
                                Catch
                                End Try
                                Return Tuple.Create(dataDir, logDir)
                            End If
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' The error is logged and control falls through to the master-files query, exactly as
            ' when the properties come back blank.
            WriteToLog("GetInstanceDefaultPaths: SERVERPROPERTY fallita: " & ex.Message)
        End Try

        ' Fallback: prova a capire dai file fisici del database master
        Try
            ' In sys.master_files, type 0 rows are data files and type 1 rows are log files. MAX
            ' with CASE collapses them to one path of each kind for master.
            Dim fallbackSql =
            "SELECT" &
            " MAX(CASE WHEN type=0 THEN physical_name END) AS DataPath," &
            " MAX(CASE WHEN type=1 THEN physical_name END) AS LogPath " &
            "FROM sys.master_files WHERE database_id = DB_ID('master')"

            Using conn As New SqlClient.SqlConnection(sqlConn)
                Using cmd As New SqlClient.SqlCommand(fallbackSql, conn)
                    conn.Open()
                    Using rd = cmd.ExecuteReader()
                        If rd.Read() Then
                            Dim dataFile As String = If(rd.IsDBNull(0), Nothing, rd.GetString(0))
                            If dataFile Is Nothing Then dataFile = ""
                            Dim logFile As String = If(rd.IsDBNull(1), Nothing, rd.GetString(1))
                            If logFile Is Nothing Then logFile = ""
                            ' Only the folder is kept. Example: D:\SQLData\master.mdf gives
                            ' D:\SQLData. A blank path yields Nothing for that item.
                            Dim dataDir = If(String.IsNullOrWhiteSpace(dataFile), Nothing, Path.GetDirectoryName(dataFile))
                            Dim logDir = If(String.IsNullOrWhiteSpace(logFile), Nothing, Path.GetDirectoryName(logFile))

                            WriteToLog($"GetInstanceDefaultPaths: fallback da master -> dataDir={dataDir}; logDir={logDir}")
                            Return Tuple.Create(dataDir, logDir)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            WriteToLog("GetInstanceDefaultPaths: fallback master fallito: " & ex.Message)
        End Try

        ' Reached when both queries failed or returned no row, so the caller receives a tuple of
        ' two Nothing items.
        Return Tuple.Create(Of String, String)(Nothing, Nothing)
    End Function


    ''' <summary>
    ''' Holds the logical data and log file names used in the MOVE clauses of the restore.
    ''' </summary>
    Private Class LogicalNames
        Public Property Data As String
        Public Property Log As String
    End Class

    ''' <summary>
    ''' RESTORE FILELISTONLY returns one row per file in the backup. The code keeps the first row of
    ''' Type D as the data name and the first of Type L as the log name, ignoring any further files.
    ''' It throws when either kind is missing, which sends the caller to its fallback names.
    ''' </summary>
    Private Shared Function GetLogicalNames(ByVal sqlConn As String, ByVal bakEsc As String) As LogicalNames
        Dim sql = $"RESTORE FILELISTONLY FROM DISK = N'{bakEsc}'"
        Using conn As New SqlClient.SqlConnection(sqlConn)
            Using cmd As New SqlClient.SqlCommand(sql, conn)
                conn.Open()
                Using rd = cmd.ExecuteReader()
                    Dim dataLogical As String = Nothing, logLogical As String = Nothing
                    While rd.Read()
                        ' The null-conditional ?. turns a NULL column object into Nothing instead
                        ' of throwing, so such a row matches neither D nor L.
                        Dim [type] = rd("Type")?.ToString()
                        Dim logical = rd("LogicalName")?.ToString()
                        If [type] = "D" AndAlso dataLogical Is Nothing Then dataLogical = logical
                        If [type] = "L" AndAlso logLogical Is Nothing Then logLogical = logical
                    End While
                    If String.IsNullOrEmpty(dataLogical) OrElse String.IsNullOrEmpty(logLogical) Then
                        Throw New InvalidOperationException("Impossibile leggere i LogicalName D/L dal backup.")
                    End If
                    Return New LogicalNames With {.Data = dataLogical, .Log = logLogical}
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' RESTORE HEADERONLY lists the backup sets in the file. Only the first row is read, so with
    ''' several sets the first set's DatabaseName is used.
    ''' </summary>
    Private Shared Function GetDbNameFromHeader(ByVal sqlConn As String, ByVal bakEsc As String) As String
        Dim sql = $"RESTORE HEADERONLY FROM DISK = N'{bakEsc}'"
        Using conn As New SqlClient.SqlConnection(sqlConn)
            Using cmd As New SqlClient.SqlCommand(sql, conn)
                conn.Open()
                Using rd = cmd.ExecuteReader()
                    If rd.Read() Then
                        Dim name = rd("DatabaseName")?.ToString()
                        If Not String.IsNullOrWhiteSpace(name) Then Return name
                    End If
                End Using
            End Using
        End Using
        ' Reached for an empty header result or a blank name; the caller's catch then uses the
        ' fallback logical names.
        Throw New InvalidOperationException("Impossibile leggere il DatabaseName dal backup.")
    End Function

    ''' <summary>
    ''' Each call opens and closes its own connection, so no session state is shared between
    ''' statements. The command has no timeout, so a RESTORE of a large backup runs to its end.
    ''' </summary>
    Private Shared Sub ExecNonQuery(ByVal sqlConn As String, ByVal sql As String)
        Using c As New SqlClient.SqlConnection(sqlConn)
            Using cmd As New SqlClient.SqlCommand(sql, c)
                cmd.CommandTimeout = 0
                c.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Doubles single quotes for use inside a string literal, and treats Nothing as empty. Example:
    ''' Bk's becomes Bk''s. It does not make a value safe as a bracketed identifier.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal s As String) As String
        Return (If(s, "")).Replace("'", "''")
    End Function
#End Region


#Region "Gestione eventi progressbar e animazione"

    ''' <summary>
    ''' Advances the status text by one message per tick while isInstalling is set. Progress follows
    ''' timer ticks, not real installation steps. Errors are swallowed so a bad tick does not stop
    ''' the timer.
    ''' </summary>
    Private Sub TimerProgress_Tick(sender As Object, e As EventArgs) Handles TimerProgress.Tick
        Try
            ' Animazione progress bar e rotazione messaggi
            If isInstalling Then
                ' Mostra i messaggi uno alla volta in sequenza
                ShowNextRotatingMessage()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Eases the bar toward targetProgress by a fifth of the remaining gap, at least 1 per tick.
    ''' Example: at 40 with target 90 the gap is 50, giving +10 to 50, then +8 to 58, and so on,
    ''' down to +1 steps near the end. The bar only moves up, so a target below the current value
    ''' leaves it where it is.
    ''' </summary>
    Private Sub TimerAnimation_Tick(sender As Object, e As EventArgs) Handles TimerAnimation.Tick
        Try
            ' Animazione progress bar fluida
            If progressBar.Value < targetProgress Then
                ' Calcola la differenza e incrementa gradualmente
                Dim diff As Integer = targetProgress - progressBar.Value
                ' Integer division drops the remainder, and the Max keeps a gap of 1 to 4 from
                ' giving a zero step.
                Dim increment As Integer = Math.Max(1, diff \ 5) ' Incrementa di 1/5 della differenza

                ' Min stops the final step from overshooting, which also keeps the value inside
                ' the target.
                progressBar.Value = Math.Min(progressBar.Value + increment, targetProgress)
            End If
        Catch
        End Try
    End Sub

#End Region

#Region "Funzioni helper per progressbar e messaggi"

    ''' <summary>
    ''' Fills rotatingMessages with one of three lists. ProgrammaCespiti is checked first, so it
    ''' wins when both flags are set, and the default list applies when neither is set. Each list
    ''' ends with the completion text; after it, the rotation wraps back to the first entry.
    ''' </summary>
    Private Sub PrepareRotatingMessages()
        Try
            rotatingMessages.Clear()

            If ProgrammaCespiti Then
                rotatingMessages.Add("Inizializzazione dell'installazione...")
                rotatingMessages.Add("Preparazione ambiente e variabili di sistema")
                rotatingMessages.Add("Creazione struttura dati per la gestione cespiti")
                rotatingMessages.Add("Impostazione categorie patrimoniali e codici contabili")
                rotatingMessages.Add("Installazione modulo Cespiti in corso")
                rotatingMessages.Add("Creazione causali contabili tipiche (100, 300, 400, 500)")
                rotatingMessages.Add("Configurazione parametri di ammortamento predefiniti")
                rotatingMessages.Add("Abilitazione calcolo automatico delle quote di ammortamento")
                rotatingMessages.Add("Creazione registro beni ammortizzabili")
                rotatingMessages.Add("Ottimizzazione connessione al database SQL")
                rotatingMessages.Add("Verifica compatibilità con SQL Server e driver ODBC")
                rotatingMessages.Add("Attivazione sicurezza e crittografia della connessione")
                rotatingMessages.Add("Ripristino archivi di esempio per ambiente Cespiti")
                rotatingMessages.Add("Configurazione percorsi di salvataggio automatico")
                rotatingMessages.Add("Registrazione routine di backup e manutenzione SQL")
                rotatingMessages.Add("Definizione regole per dismissioni parziali e totali")
                rotatingMessages.Add("Abilitazione calcolo residui da ammortizzare")
                rotatingMessages.Add("Configurazione stampe PDF e registro beni ammortizzabili")
                rotatingMessages.Add("Generazione modelli di stampa personalizzati")
                rotatingMessages.Add("Integrazione con contabilità generale e piano dei conti")
                rotatingMessages.Add("Aggiornamento librerie interne per calcoli fiscali")
                rotatingMessages.Add("Analisi e ottimizzazione prestazioni database")
                rotatingMessages.Add("Validazione ambiente e sicurezza utente")
                rotatingMessages.Add("Finalizzazione delle impostazioni di sistema")
                rotatingMessages.Add("Installazione completata con successo")

            ElseIf ProgrammaLotti Then
                rotatingMessages.Add("Inizializzazione dell'installazione...")
                rotatingMessages.Add("Verifica requisiti e parametri di rete")
                rotatingMessages.Add("Configurazione tracciabilità lotti: scadenze e fornitori")
                rotatingMessages.Add("Creazione struttura tabelle per movimentazione lotti")
                rotatingMessages.Add("Abilitazione filtri avanzati e ricerca per lotto")
                rotatingMessages.Add("Configurazione report per movimentazione e tracciabilità")
                rotatingMessages.Add("Integrazione con la gestione magazzino e contabilità")
                rotatingMessages.Add("Impostazione automatismi di carico e scarico articoli")
                rotatingMessages.Add("Attivazione gestione multi-azienda e sedi operative")
                rotatingMessages.Add("Abilitazione tracciamento accessi e modifiche ai dati")
                rotatingMessages.Add("Ripristino archivi di esempio per test di tracciabilità")
                rotatingMessages.Add("Verifica compatibilità con database SQL")
                rotatingMessages.Add("Configurazione routine di manutenzione automatica")
                rotatingMessages.Add("Validazione struttura per conformità GDPR")
                rotatingMessages.Add("Impostazione report di conformità ZenvoBex")
                rotatingMessages.Add("Attivazione log di sicurezza per monitoraggio accessi")
                rotatingMessages.Add("Ottimizzazione prestazioni query di magazzino")
                rotatingMessages.Add("Analisi integrità e consistenza dati tracciati")
                rotatingMessages.Add("Configurazione reportistica per audit e controlli qualità")
                rotatingMessages.Add("Generazione automatica DDT con lotti associati")
                rotatingMessages.Add("Creazione modelli di stampa per tracciabilità prodotti")
                rotatingMessages.Add("Impostazione notifiche automatiche per scadenze prodotti")
                rotatingMessages.Add("Attivazione monitoraggio in tempo reale dei movimenti")
                rotatingMessages.Add("Verifica connessione SQL e stato dei servizi di rete")
                rotatingMessages.Add("Applicazione impostazioni finali modulo Lotti")
                rotatingMessages.Add("Installazione completata con successo")

            Else
                rotatingMessages.Add("Inizializzazione dell'installazione...")
                rotatingMessages.Add("Verifica ambiente di sistema e connessione SQL")
                rotatingMessages.Add("Creazione database principale TalreDor")
                rotatingMessages.Add("Installazione tabelle base: clienti, fornitori e articoli")
                rotatingMessages.Add("Configurazione listini di vendita e acquisto")
                rotatingMessages.Add("Impostazione codici IVA, ritenute e piani dei conti")
                rotatingMessages.Add("Creazione causali contabili standard")
                rotatingMessages.Add("Abilitazione emissione DDT, ordini e fatture elettroniche")
                rotatingMessages.Add("Impostazione modalità di pagamento e scadenze automatiche")
                rotatingMessages.Add("Integrazione servizi di fatturazione elettronica")
                rotatingMessages.Add("Abilitazione modulo contabilità generale")
                rotatingMessages.Add("Verifica integrità e prestazioni database SQL")
                rotatingMessages.Add("Impostazione backup automatici e log di sicurezza")
                rotatingMessages.Add("Configurazione sicurezza e crittografia dati")
                rotatingMessages.Add("Installazione moduli IVA e Libro Giornale")
                rotatingMessages.Add("Predisposizione multi-azienda e gestione utenti")
                rotatingMessages.Add("Creazione collegamenti di avvio rapido e menù")
                rotatingMessages.Add("Ottimizzazione routine di caricamento iniziale")
                rotatingMessages.Add("Configurazione report e stampe contabili")
                rotatingMessages.Add("Aggiornamento componenti grafici e interfaccia utente")
                rotatingMessages.Add("Impostazione moduli di comunicazione SDI")
                rotatingMessages.Add("Verifica compatibilità sistema operativo")
                rotatingMessages.Add("Registrazione informazioni di versione e ambiente")
                rotatingMessages.Add("Pulizia temporanei e ottimizzazione finale")
                rotatingMessages.Add("Applicazione impostazioni definitive")
                rotatingMessages.Add("Installazione completata con successo")
            End If

            ' Starting at -1 makes the first ShowNextRotatingMessage call show index 0.
            rotatingIndex = -1
        Catch
        End Try
    End Sub

    Private Sub ShowNextRotatingMessage()
        If rotatingMessages Is Nothing OrElse rotatingMessages.Count = 0 Then Return
        ' Mod wraps the index around. Example: with 25 messages, index 24 goes to 0. An empty or
        ' missing list returns early, which also avoids a Mod by zero.
        rotatingIndex = (rotatingIndex + 1) Mod rotatingMessages.Count
        Try
            lblProgressStatus.Text = rotatingMessages(rotatingIndex)
        Catch
        End Try
    End Sub

#End Region

#Region "Gestione link testo e informazioni"
    ''' <summary>
    ''' Builds a mailto link whose subject and body are percent-encoded by Uri.EscapeDataString, so
    ''' spaces, line breaks and accented characters reach the mail client intact.
    ''' </summary>
    Private Sub lnkSupport_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSupport.LinkClicked
        ' Apre il client email predefinito con template per richiesta assistenza
        Dim email As String = "supporto@gestionale.example"
        Dim subject As String = Uri.EscapeDataString("Richiesta assistenza installazione TalreDor")
        Dim body As String =
            Uri.EscapeDataString("Buongiorno," & vbCrLf & vbCrLf &
                             "durante la procedura di installazione di TalreDor ho riscontrato un’anomalia e desidero ricevere assistenza per completare l’installazione." & vbCrLf & vbCrLf &
                             "Dati aziendali:" & vbCrLf &
                             "Ragione sociale: [Inserire nome azienda]" & vbCrLf &
                             "Partita IVA: [Inserire P.IVA]" & vbCrLf &
                             "Referente: [Inserire nome e cognome]" & vbCrLf & vbCrLf &
                             "Grazie per la collaborazione." & vbCrLf &
                             "Cordiali saluti.")
        Utility.Util.ApriConSistema($"mailto:{email}?subject={subject}&body={body}")
    End Sub

    ''' <summary>
    ''' Any failure to open the manual page is ignored without logging.
    ''' </summary>
    Private Sub lnkManual_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkManual.LinkClicked
        ' Apre la pagina con il manuale utente sul browser
        Try
            Utility.Util.ApriConSistema("https://manuale.gestionale.example/")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The page is chosen with the same flag priority as PrepareRotatingMessages, and the general
    ''' site is used when neither flag is set. Failures are logged rather than shown.
    ''' </summary>
    Private Sub lnkWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        ' Apre il sito web TalreDor
        Dim url As String = "https://www.gestionale.example"

        If ProgrammaCespiti Then
            url = "https://gestionale.example/Programma%20cespiti"
        ElseIf ProgrammaLotti Then
            url = "https://gestionale.example/Software%20Tracciabilit%C3%A0%20lotti"
        End If

        Try
            Utility.Util.ApriConSistema(url)
        Catch ex As Exception
            WriteToLog($"Errore apertura sito web: {ex.Message}")
        End Try
    End Sub
#End Region
End Class
