' Checks for an existing installation, handles forced exit while installing, and starts the
' installed application, with SQL Server helpers behind these steps. The existing-installation
' check reads a connection string from Db.ini under installPath. It then confirms four things in
' order: the instance exists, its MSSQL$ service runs, a login succeeds, and the required
' databases are present. Only then does it move the wizard to its final step. Closing during an
' install sets cancelledByUser, stops the default instance's service, kills tracked and well-known
' setup processes, and clears isInstalling so the form can close. EvaluateInstanceState checks for
' the instance, then starts its service before testing a login, and reports one of three
' SqlInstanceState values.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Principal
Imports System.Diagnostics
Imports System.Threading
Imports System.Data
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports ConfrDb.Download
Imports ConfrDb.DownloadOrig
Imports WinFormAnimation
Imports System.Data.OleDb
Imports WincogeXml
Imports WincogeXml.WincogeWs
Imports WincogeXml.WincogeWs.SERVIZIO1
Imports System.Runtime.InteropServices


Partial Public Class FrmNewInstaller
    Inherits System.Windows.Forms.Form

    ' SQL Server installation settings

    ' Process tracking

    ''' <summary>
    ''' Verifica se TalreDor è già installato e funzionante leggendo Db.ini dalla cartella di progetto.
    ''' 1. Legge Db.ini dalla cartella installazione.
    ''' 2. Controlla che l'istanza SQL sia installata e funzionante.
    ''' 3. Verifica che i database richiesti (MPU, DittaEsempio.DIT) siano presenti.
    ''' Se tutto ok, salta all'ultima schermata (Completato) e disabilita installazione.
    ''' Dettagli di debug/logging inclusi.
    ''' </summary>
    Private Sub CheckIfTalreDorIsAlreadyInstalled()
        Try
            ' Db.ini is expected to hold one SQL Server connection string as its whole content. It
            ' is read verbatim and trimmed, then passed unchanged to SqlConnection below.
            Dim dbIniPath As String = Path.Combine(installPath, "Db.ini")
            WriteToLog("Path calcolato per Db.ini: " & dbIniPath)
            If File.Exists(dbIniPath) Then
                WriteToLog($"Trovato Db.ini nella cartella {installPath}. Provo ad usarlo per i controlli.")
                Try
                    Dim connStr As String = File.ReadAllText(dbIniPath).Trim()
                    WriteToLog("Stringa di connessione letta (mascherata): " & MaskConnectionString(connStr))
                    Dim dataSource As String = ExtractDataSource(connStr)
                    ' The instance name defaults to the whole Data Source and then takes the part
                    ' after the first separator. ".\SQLEXPRESS" gives "SQLEXPRESS", "PC/INST"
                    ' gives "INST", and a plain "localhost" stays "localhost".
                    Dim instanceNameFromIni As String = dataSource

                    If dataSource.Contains("\") Then
                        Dim parts = dataSource.Split("\"c)
                        If parts.Length > 1 Then
                            instanceNameFromIni = parts(1)
                        End If
                    ElseIf dataSource.Contains("/") Then
                        Dim parts = dataSource.Split("/"c)
                        If parts.Length > 1 Then
                            instanceNameFromIni = parts(1)
                        End If
                    End If

                    ' Estrazione della password dal parametro Password=
                    Dim passwordFromIni As String = ""
                    ' Takes the value of the first semicolon-separated pair that starts with
                    ' Password=, ignoring case. The value ends at the next semicolon.
                    Dim csParts = connStr.Split(";"c)
                    For Each part In csParts
                        If part.Trim().StartsWith("Password=", StringComparison.OrdinalIgnoreCase) Then
                            passwordFromIni = part.Substring("Password=".Length).Trim()
                            Exit For
                        End If
                    Next

                    ' Permetti password non compliant per il parsing, in quanto Db.ini può essere vecchio
                    ' Non fare il controllo compliance qui, il controllo successivo della stringa di connessione fallirà per un istanza non installata.

                    Dim conn As String = connStr


                    Dim instanceExists As Boolean = False
                    Dim onlyInstanceName As String = instanceNameFromIni
                    ' This second split runs only when the Data Source used a backslash. After the
                    ' first split the name usually has no backslash left, so it keeps the last
                    ' segment and the name stays the same.
                    If dataSource.Contains("\") Then
                        Dim tmpParts = instanceNameFromIni.Split("\"c)
                        onlyInstanceName = tmpParts(tmpParts.Length - 1)
                    End If
                    ' A named instance runs as the Windows service MSSQL$<instance>, so SQLEXPRESS
                    ' maps to MSSQL$SQLEXPRESS. This name is used to start the service below.
                    Dim serviceName As String = $"MSSQL${onlyInstanceName}"

                    Dim installedInstances = GetInstalledSqlInstances()
                    ' Usa solo i path delle istanze installate
                    For Each instancePath In installedInstances
                        ' An entry matches only if it ends with a backslash followed by the
                        ' instance name, compared case-insensitively. A path ending "\SQLEXPRESS"
                        ' matches "sqlexpress", but an entry equal to the bare name does not.
                        If instancePath.EndsWith("\" & onlyInstanceName, StringComparison.OrdinalIgnoreCase) Then
                            instanceExists = True
                            Exit For
                        End If
                    Next

                    If Not instanceExists Then
                        WriteToLog($"L'istanza {onlyInstanceName} non è installata. Path istanze controllate: {String.Join(", ", installedInstances)}")
                        WriteToLog("Controllo completato: istanza SQL non trovata.")
                        ' Leaving the method here keeps the wizard on its current step, so the
                        ' normal installation goes ahead. Every other early exit and logged
                        ' failure in this method has the same effect.
                        Exit Sub
                    End If

                    WriteToLog($"Trovata istanza esistente: {onlyInstanceName}")

                    Dim serviceIsRunning As Boolean = False
                    Try
                        ' A stopped service is started and given up to 30 seconds. The status is
                        ' read again after the wait, so a timeout leaves serviceIsRunning False.
                        ' An exception, for example an unknown service name, is only logged.
                        Using sc As New ServiceController(serviceName)
                            If sc.Status <> ServiceControllerStatus.Running Then
                                WriteToLog($"Servizio SQL Server {serviceName} non attivo, provo ad avviarlo...")
                                sc.Start()
                                sc.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
                            End If
                            serviceIsRunning = (sc.Status = ServiceControllerStatus.Running)
                        End Using
                    Catch ex As Exception
                        WriteToLog($"Errore nel verificare/avviare il servizio: {ex.Message}")
                    End Try

                    If Not serviceIsRunning Then
                        WriteToLog($"Il servizio dell'istanza {onlyInstanceName} non risulta avviato. Path servizio: {serviceName}")
                        WriteToLog("Controllo completato: servizio non attivo.")
                        Exit Sub
                    End If

                    Dim canConnect As Boolean = False
                    Try
                        ' Uses the Db.ini connection string unchanged, including its credentials.
                        ' The connection closes at End Using, so this step only proves that the
                        ' login works.
                        Using sqlConn As New SqlConnection(conn)
                            sqlConn.Open()
                            canConnect = (sqlConn.State = ConnectionState.Open)
                        End Using
                        WriteToLog("Connessione SQL riuscita (stringa usata mascherata): " & MaskConnectionString(conn))
                    Catch ex As Exception
                        WriteToLog($"Connessione all'istanza {onlyInstanceName} non riuscita: {ex.Message}")
                        WriteToLog("Stringa tentata (mascherata): " & MaskConnectionString(conn))
                    End Try

                    If Not canConnect Then
                        WriteToLog("Controllo completato: connessione SQL non riuscita.")
                        Exit Sub
                    End If

                    WriteToLog($"Connessione all'istanza {onlyInstanceName} effettuata con successo.")

                    Dim requiredDbs() As String = {"MPU", "DittaEsempio.DIT"}
                    Dim allDatabasesExist As Boolean = True
                    Dim missingDbs As New List(Of String)
                    Try
                        ' A second connection runs one parameterized COUNT over sys.databases for
                        ' each required name. Any exception in this loop marks the check as
                        ' failed, which is handled like a missing database.
                        Using sqlConn As New SqlConnection(conn)
                            sqlConn.Open()
                            For Each dbName In requiredDbs
                                Using sqlCmd As New SqlCommand("SELECT COUNT(*) FROM sys.databases WHERE name = @db", sqlConn)
                                    sqlCmd.Parameters.AddWithValue("@db", dbName)
                                    ' ExecuteScalar returns the number of databases with exactly
                                    ' this name, so 0 means missing.
                                    Dim exists As Integer = CInt(sqlCmd.ExecuteScalar())
                                    If exists = 0 Then
                                        WriteToLog($"Database richiesto '{dbName}' NON trovato nell'istanza {onlyInstanceName}.")
                                        allDatabasesExist = False
                                        missingDbs.Add(dbName)
                                    Else
                                        WriteToLog($"Database richiesto '{dbName}' presente.")
                                    End If
                                End Using
                            Next
                        End Using
                    Catch ex As Exception
                        WriteToLog($"Errore nel controllo dei database richiesti: {ex.Message}")
                        allDatabasesExist = False
                    End Try

                    If allDatabasesExist Then
                        WriteToLog("Tutti i database richiesti sono presenti. TalreDor risulta già installato e funzionante!")
                        WriteToLog($"Controllo completato con successo. Path Db.ini: {dbIniPath}")
                        ' Jumping to step 3 and hiding the install button puts the wizard on its
                        ' final page, and the cancel button becomes a plain close.
                        currentStep = 3
                        UpdateStepIndicators()
                        btnInstall.Visible = False
                        btnCancel.Text = "Chiudi"
                        lblInfoText.Text = "TalreDor è già installato e funzionante su questa macchina. Non è necessario reinstallare."
                    Else
                        ' No wizard state is changed on this path, so the installation flow
                        ' continues from the current step.
                        WriteToLog("Alcuni database richiesti non sono completi. Verrà avviata una nuova installazione/restore.")
                        WriteToLog($"Controllo completato: database mancanti: {String.Join(", ", missingDbs)}")
                        WriteToLog($"Path controllato Db.ini: {dbIniPath}")
                    End If
                Catch ex As Exception
                    WriteToLog($"Errore durante parsing di Db.ini: {ex.Message}")
                    WriteToLog($"Path controllato Db.ini: {dbIniPath}")
                End Try
            Else
                WriteToLog("Db.ini non trovato. Procedura di installazione completa necessaria.")
                WriteToLog($"Path controllato Db.ini: {dbIniPath}")
            End If
        Catch ex As Exception
            WriteToLog($"Errore durante il controllo istanza TalreDor: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Maschera la password all'interno di una stringa di connessione per evitare esposizione di credenziali sensibili nei log.
    ''' </summary>
    Private Function MaskConnectionString(cs As String) As String
        Dim result As String = cs
        Try
            ' Only the first Password= is masked, and pwIndex + 9 keeps the nine-character key
            ' itself. "Data Source=.\X;Password=abc;Encrypt=False" becomes "Data
            ' Source=.\X;Password=****;Encrypt=False". When no semicolon follows, everything after
            ' the key is replaced.
            Dim pwIndex As Integer = result.IndexOf("Password=", StringComparison.OrdinalIgnoreCase)
            If pwIndex >= 0 Then
                Dim pwEnd As Integer = result.IndexOf(";", pwIndex)
                If pwEnd > pwIndex Then
                    result = result.Substring(0, pwIndex + 9) & "****" & result.Substring(pwEnd)
                Else
                    result = result.Substring(0, pwIndex + 9) & "****"
                End If
            End If
        Catch
        End Try
        ' result is assigned only once the masking succeeds, so any exception returns the input
        ' unchanged.
        Return result
    End Function

    ' Force exit: terminate all running installation processes and close the app
    Private Sub ForceExitInstallation()
        Try
            ' The flag is set before any service is stopped or process killed.
            cancelledByUser = True

            WriteToLog("Uscita forzata richiesta: terminazione processi installazione in corso...")

            ' Prova ad arrestare servizio SQL se in corso
            Dim serviceName As String = $"MSSQL${DefaultInstanceName}"
            Try
                Using sc As New ServiceController(serviceName)
                    If sc.Status <> ServiceControllerStatus.Stopped AndAlso sc.CanStop Then
                        sc.Stop()
                        sc.WaitForStatus(ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
                        WriteToLog($"Servizio {serviceName} arrestato.")
                    End If
                End Using
            Catch ex As Exception
                WriteToLog($"Arresto servizio {serviceName} non riuscito o non necessario: {ex.Message}")
            End Try

            ' Termina i processi tracciati
            Dim ids As Integer()
            ' The PID list is copied while holding a lock on installingProcessIds, so the kills
            ' run on this snapshot outside the lock.
            SyncLock installingProcessIds
                ids = installingProcessIds.ToArray()
            End SyncLock

            For Each pid In ids
                TryKillProcess(pid)
            Next

            ' Tentativi best-effort sui nomi più comuni di installer/setup
            TryKillByName("7za")
            TryKillByName("setup")
            TryKillByName("msiexec")

            ' Permetti la chiusura della form
            WriteToLog("Processi di installazione terminati. Chiusura applicazione.")
            ' isInstalling is cleared before Close, so FormClosing neither asks for confirmation
            ' nor cancels this close.
            isInstalling = False
            Me.Close()
        Catch ex As Exception
            WriteToLog($"Errore in ForceExitInstallation: {ex.Message}")
        End Try
    End Sub

    Private Sub TryKillProcess(pid As Integer)
        Try
            Dim proc As Process = Nothing
            Try
                ' GetProcessById throws when the PID no longer exists. proc then stays Nothing and
                ' nothing is logged.
                proc = Process.GetProcessById(pid)
            Catch
                ' Processo già terminato o non accessibile, ignora
            End Try

            If proc IsNot Nothing Then
                WriteToLog($"Terminazione processo PID {pid} ({proc.ProcessName})...")
                Try
                    ' If the first Kill throws, it is tried once more. The HasExited check skips a
                    ' process that ended in between.
                    If Not proc.HasExited Then proc.Kill()
                Catch
                    Try
                        If Not proc.HasExited Then proc.Kill()
                    Catch
                    End Try
                End Try
            End If
        Catch
        End Try
    End Sub

    Private Sub TryKillByName(name As String)
        Try
            ' The name is given without ".exe", and the result is an empty array when no such
            ' process runs.
            Dim processes = Process.GetProcessesByName(name)
            For Each proc In processes
                Try
                    WriteToLog($"Tentativo kill processo {name} PID {proc.Id}")
                    If Not proc.HasExited Then proc.Kill()
                Catch
                    Try
                        If Not proc.HasExited Then proc.Kill()
                    Catch
                    End Try
                End Try
            Next
        Catch
        End Try
    End Sub

    Private Sub FrmNewInstaller_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The prompt appears only while an installation is running; otherwise the form closes
            ' without any checks.
            If isInstalling Then
                Dim msg As String = "L'installazione è quasi completata. Vuoi uscire comunque?" &
                                     Environment.NewLine & Environment.NewLine &
                                     "- Sì: esci comunque e interrompi l'installazione" & Environment.NewLine &
                                     "- No: continua e completa al 100%"
                Dim result As DialogResult = MessageBox.Show(msg, "Installazione in corso", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                ' On Yes, e.Cancel stays False, so the close continues after ForceExitInstallation
                ' has stopped the service and killed processes.
                If result = DialogResult.Yes Then
                    ' Uscita forzata scelta dall'utente
                    ForceExitInstallation()
                Else
                    ' Mantieni l'app aperta e mostra l'avanzamento
                    WriteToLog("Chiusura annullata: l'utente ha scelto di completare l'installazione.")
                    ' Cancelling keeps the form open, and the progress panel replaces the content
                    ' panel if it is not already shown.
                    e.Cancel = True
                    If Not pnlProgress.Visible Then
                        pnlContent.Visible = False
                        pnlProgress.Visible = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' If the handler itself throws during an installation, the close is cancelled. Outside
            ' an installation the form still closes.
            If isInstalling Then e.Cancel = True
            WriteToLog($"Errore durante gestione FormClosing: {ex.Message}")
        End Try
    End Sub

    Private Sub TrackInstallStartAsync()
        ' The report runs on a background thread, so the UI does not wait for the web service and
        ' the thread does not keep the process alive at exit. Exceptions are logged from that
        ' thread.
        Dim trackingThread As New Thread(
            Sub()
                Try
                    ' GetSetting reads the per-user Visual Basic registry settings and returns ""
                    ' when the key is absent.
                    Dim partitaIva As String = GetSetting("TalreDor", "Licenze", "PartitaIva", "")
                    Dim bitness As String = If(Environment.Is64BitOperatingSystem, "64 bit", "32 bit")
                    Dim license As String = Utility.Util.FirstMLicense()
                    Dim machineName As String = Environment.MachineName
                    Dim userName As String = Environment.UserName
                    Dim localIp As String = Utility.Util.GetLocalIPAddress()
                    Dim version As String = Utility.LOGGERINIT.Version.ToStringVer()
                    Dim serial As String = GetSetting("TalreDor", "SnHd", "SnHd", "")
                    ' partitaIva is passed as its own argument, while the PIVA= entry in this info
                    ' string stays empty.
                    Dim info As String = "PIVA=,*PC=" & machineName & ",UTENTE=" & userName & "(" & If(Utility.Util.isAdmin(), "Amministratore", "Non Amministratore") & "),IPLOCALI=" & localIp & "SERIALE=" & serial
                    WincogeXml.WincogeWs.Track2("", "Premuto tasto esegui " & bitness, license, "", partitaIva, version, info, Convert.ToInt32(7).ToString())
                Catch ex As Exception
                    WriteToLog("Errore tracking async: " & ex.Message)
                End Try
            End Sub)
        trackingThread.IsBackground = True
        trackingThread.Start()
    End Sub

    Private Sub LaunchTalreDor()
        Try
            ' Percorsi candidati: cartella di installazione, poi cartella dell'installer
            Dim candidatePaths As New List(Of String)
            ' Candidates are tried in order: a subfolder of installPath, installPath itself, then
            ' the folder this installer runs from. Only the first one that exists is started.
            candidatePaths.Add(Path.Combine(installPath, "TalreDor", "TalreDor.exe"))
            candidatePaths.Add(Path.Combine(installPath, "TalreDor.exe"))
            candidatePaths.Add(Path.Combine(Application.StartupPath, "TalreDor.exe"))

            For Each talreDorPath In candidatePaths
                ' Avvio passando il parametro /elevatedinstaller
                Try
                    If File.Exists(talreDorPath) Then
                        ' The file is started through the shell with /elevatedinstaller as its
                        ' argument. An exception for one candidate is swallowed and the next
                        ' candidate is tried.
                        Dim psiAdmin As New ProcessStartInfo() With {
                            .FileName = talreDorPath,
                            .Arguments = "/elevatedinstaller",
                            .UseShellExecute = True
                        }
                        Process.Start(psiAdmin)
                        WriteToLog("Avvio TalreDor: " & talreDorPath & " /elevatedinstaller")
                        Return
                    End If
                Catch
                End Try
            Next

            ' Ultimo tentativo: prova ad usare il collegamento sul desktop per lanciare TalreDor
            Try
                ' Reached only when no candidate executable existed or none could be started.
                Dim desktopPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                Dim talredorShortcut As String = Path.Combine(desktopPath, "TalreDor.lnk")
                If File.Exists(talredorShortcut) Then
                    Process.Start(talredorShortcut)
                    WriteToLog("Avvio TalreDor da collegamento desktop")
                    Return
                End If
            Catch
            End Try

            WriteToLog("Impossibile avviare TalreDor automaticamente: eseguibile non trovato")
        Catch ex As Exception
            WriteToLog("Errore avvio TalreDor: " & ex.Message)
        End Try
    End Sub


    Private Function DoesSqlServiceExist(instanceName As String) As Boolean
        Dim serviceName As String = $"MSSQL${instanceName}"
        Try
            ' Enumerates every service and compares names case-insensitively, so a missing service
            ' gives False rather than an exception. A failure to enumerate also gives False.
            For Each sc In ServiceController.GetServices()
                If String.Equals(sc.ServiceName, serviceName, StringComparison.OrdinalIgnoreCase) Then
                    Return True
                End If
            Next
        Catch
        End Try
        Return False
    End Function


    Private Sub EnsureServiceRunning(instanceName As String)
        Dim serviceName As String = $"MSSQL${instanceName}"
        Try
            Using sc As New ServiceController(serviceName)
                ' A running service is left alone. A stopped one is given up to 60 seconds, twice
                ' the wait used in the installed check.
                If sc.Status <> ServiceControllerStatus.Running Then
                    Try
                        sc.Start()
                        sc.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(60))
                    Catch ex As Exception
                        WriteToLog($"EnsureServiceRunning: avvio tramite ServiceController fallito: {ex.Message}")
                        ' Fallback: comando net start come amministratore
                        Try
                            ' The fallback runs "net start <service>" with the runas verb, which
                            ' requests elevation, and waits for net to finish. Any failure here,
                            ' including a declined prompt, is ignored.
                            Dim psi As New ProcessStartInfo("net", $"start {serviceName}") With {
                            .UseShellExecute = True,
                            .Verb = "runas"
                        }
                            Process.Start(psi).WaitForExit()
                        Catch
                        End Try
                    End Try
                End If
            End Using
        Catch ex As Exception
            WriteToLog($"EnsureServiceRunning: errore accesso servizio {serviceName}: {ex.Message}")
        End Try
    End Sub

    Private Function TryConnectToInstance(instanceName As String) As Boolean
        Try
            ' ".\name" addresses a named instance on the local machine.
            Dim server As String = $".\{instanceName}"
            Dim CnnPwd As String = "<SA_PASSWORD>"

            ' Uses SQL authentication as sa with a fixed password and a 10-second connect timeout.
            ' Encryption is off and the server certificate is not validated.
            Dim connString As String = $"Data Source={server};Integrated Security=False;User Id=sa;Password={CnnPwd};Connect Timeout=10;Encrypt=False;TrustServerCertificate=True"
            Using c As New SqlConnection(connString)
                c.Open()
                Return (c.State = ConnectionState.Open)
            End Using
        Catch ex As Exception
            WriteToLog($"TryConnectToInstance: connessione fallita: {ex.Message}")
            Return False
        End Try
    End Function

    Private Function EvaluateInstanceState(instanceName As String) As SqlInstanceState
        Dim exists As Boolean = False
        Try
            ' Existence is decided first by the MSSQL$ service and then by
            ' InstanceAlreadyInstalled. Any exception counts as not installed.
            exists = DoesSqlServiceExist(instanceName)
            If Not exists Then
                exists = InstanceAlreadyInstalled(instanceName)
            End If
        Catch
        End Try
        If Not exists Then
            Return SqlInstanceState.NotInstalled
        End If
        ' Assicura servizio attivo e verifica connessione
        EnsureServiceRunning(instanceName)
        If TryConnectToInstance(instanceName) Then
            Return SqlInstanceState.InstalledAndConnectable
        Else
            Return SqlInstanceState.InstalledButCannotConnect
        End If
    End Function

    Private Function EnsureSqlSetupAvailable() As String
        ' Setup is expected at <startup folder>\SqlUnzip\Express_ENU\SETUP.EXE.
        Dim setupPath As String = Path.Combine(Path.Combine(Application.StartupPath, "SqlUnzip", "Express_ENU"), "SETUP.EXE")
        If Not File.Exists(setupPath) Then
            WriteToLog("Setup SQL Server non trovato, avvio estrazione...")
            UnzipSqlServer()
        End If
        ' The path is returned even if extraction did not produce the file, so callers must check
        ' that it exists, as UninstallSqlServer does.
        Return setupPath
    End Function

    Private Sub UninstallSqlServer()
        Try
            ' Assicurati che SqlUnzip e SETUP.EXE siano disponibili
            Dim setupPath As String = EnsureSqlSetupAvailable()
            If Not File.Exists(setupPath) Then
                Throw New FileNotFoundException("SETUP.EXE non trovato per disinstallazione", setupPath)
            End If

            ' ==========================================
            ' COMANDO SETUP.EXE DISINSTALLAZIONE
            ' ==========================================
            Dim uninstallCommand As String = $"/HIDECONSOLE /Q /IACCEPTSQLSERVERLICENSETERMS /Action=Uninstall /FEATURES=SQLENGINE /INSTANCENAME=""{DefaultInstanceName}"""

            WriteToLog("=== AVVIO DISINSTALLAZIONE SQL SERVER ===")
            WriteToLog($"Setup EXE: {setupPath}")
            WriteToLog($"Comando disinstallazione: {uninstallCommand}")

            ' UseShellExecute must be False for the streams to be redirected. CreateNoWindow and
            ' the hidden window style keep the setup console out of sight.
            Dim uninstallInfo As New ProcessStartInfo() With {
                .FileName = setupPath,
                .Arguments = uninstallCommand,
                .WorkingDirectory = Path.GetDirectoryName(setupPath),
                .UseShellExecute = False,
                .CreateNoWindow = True,
                .RedirectStandardOutput = True,
                .RedirectStandardError = True,
                .WindowStyle = ProcessWindowStyle.Hidden
            }

            Using uninstallProcess As New Process()
                uninstallProcess.StartInfo = uninstallInfo
                AddHandler uninstallProcess.OutputDataReceived,
                    Sub(sender, ev)
                        If ev.Data IsNot Nothing Then
                            WriteToLog($"[SQL OUT] {ev.Data}")
                        End If
                    End Sub

                AddHandler uninstallProcess.ErrorDataReceived,
                    Sub(sender, ev)
                        If ev.Data IsNot Nothing Then
                            WriteToLog($"[SQL ERR] {ev.Data}")
                        End If
                    End Sub

                uninstallProcess.Start()
                ' Both streams are read asynchronously right after Start, so setup cannot stall on
                ' a full output pipe. Each line is logged with an OUT or ERR tag.
                uninstallProcess.BeginOutputReadLine()
                uninstallProcess.BeginErrorReadLine()
                ' WaitForExit without a timeout also waits until the redirected streams are
                ' drained, so all output is logged before the exit code.
                uninstallProcess.WaitForExit()

                ' The exit code is only logged. A non-zero code does not raise an error here.
                WriteToLog($"Disinstallazione terminata. Exit code: {uninstallProcess.ExitCode}")
            End Using

        Catch ex As Exception
            WriteToLog($"Errore durante disinstallazione SQL Server: {ex.Message}")
        End Try
    End Sub


    ''' <summary>
    ''' Verifica se il path fornito è su drive di rete (UNC o mappato).
    ''' </summary>
    Private Function IsNetworkPath(_path As String) As Boolean
        Try
            If String.IsNullOrWhiteSpace(_path) Then Return False
            ' Paths starting with two slashes or backslashes are UNC paths and count as network
            ' paths without a drive lookup.
            If _path.StartsWith("\\") OrElse _path.StartsWith("//") Then Return True
            Dim root As String = Path.GetPathRoot(_path)
            If String.IsNullOrWhiteSpace(root) Then Return False
            ' For a drive-letter path such as "Z:\Dati", the root "Z:\" is checked, and a mapped
            ' network drive reports Network. A relative path has an empty root and returns False,
            ' as does any exception.
            Dim di As New DriveInfo(root)
            Return (di.DriveType = DriveType.Network)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Salva DirTxt e USO nel tree comune per renderlo immediatamente visibile a tutti gli utenti.
    ''' 1) Scrive tramite Utility.Util.DirTxtScrive
    ''' 2) Salva in HKCU anche i valori tradizionali, e crea Dir.Txt in ProgramData
    ''' </summary>
    Private Sub PersistDirTxtForAllUsers(dirPath As String, Optional uso As String = Nothing)
        ' Each of the three writes has its own Try, so a failure in one does not stop the others.
        Try
            ' 1) Metodo Utility (migliore fonte di verità di progetto)
            Try
                Utility.Util.DirTxtScrive(dirPath)
            Catch ex As Exception
                WriteToLog("PersistDirTxtForAllUsers: Util.DirTxtScrive fallita: " & ex.Message)
            End Try

            ' 2) Argine: salva anche tradizionalmente HKCU (compatibilità legacy)
            Try
                ' SaveSetting writes under the current user's registry. USO is written only when
                ' it is not blank, so otherwise the existing value is kept.
                SaveSetting("TalreDor", "Cartelle", "DirTxt", dirPath)
                If Not String.IsNullOrWhiteSpace(uso) Then
                    SaveSetting("TalreDor", "Cartelle", "USO", uso)
                End If
            Catch ex As Exception
                WriteToLog("PersistDirTxtForAllUsers: SaveSetting HKCU fallita: " & ex.Message)
            End Try

            ' 3) Argine: Dir.Txt nella cartella comune (robusto anche senza HKLM)
            Try
                Dim common = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Dim dirTalreDor = Path.Combine(common, "TalreDor")
                Dim fileToCreate = Path.Combine(dirTalreDor, "Dir.Txt")
                ' CreateDirectory does nothing if the folder already exists. WriteAllText replaces
                ' any previous Dir.Txt with just the path.
                Directory.CreateDirectory(dirTalreDor)
                File.WriteAllText(fileToCreate, dirPath)
                ' Usa GrantAccess se disponibile
                Try
                    ' A failure to grant access is ignored, and the file stays written.
                    Utility.Util.GrantAccess(fileToCreate)
                Catch
                End Try
            Catch ex As Exception
                WriteToLog("PersistDirTxtForAllUsers: scrittura file comune fallita: " & ex.Message)
            End Try
        Catch ex As Exception
            WriteToLog("PersistDirTxtForAllUsers: errore imprevisto: " & ex.Message)
        End Try
    End Sub

#Region "LabelAcquista_LinkClicked"
    Private Sub LabelAcquista_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LabelAcquista.LinkClicked
        ' This default page is used when neither flag is set. ProgrammaCespiti is checked first,
        ' so it wins when both flags are set, and the ProgrammaLotti branch sets the same page as
        ' the default.
        Dim link As String = "https://vendor.example/Acquista/Acquista.aspx"
        If ProgrammaCespiti = True Then
            link = "https://vendor.example/contabilita/cespiti/Registrati"
        ElseIf ProgrammaLotti = True Then
            link = "https://vendor.example/Acquista/Acquista.aspx"
        End If

        Try
            ' A failure to open the page is only logged.
            Utility.Util.ApriConSistema(link)
        Catch ex As Exception
            WriteToLog($"Errore apertura pagina acquisto: {ex.Message}")
        End Try
    End Sub
#End Region

End Class
