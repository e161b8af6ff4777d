Imports System.Data
Imports System.Data.OleDb
Imports System.ServiceProcess
Imports System.Threading
Imports System.IO
Imports System.Diagnostics
Imports System.Text
Imports System.ComponentModel
Imports System.Security.Principal

Partial Public Class FrmNewInstaller
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ' Nome standard dell'istanza SQL in modalità USER_MODE per test, verifica e config

    'Variabili per progress e animazione
    ' Rotating worker-like status messages for the progress UI

#End Region

#Region "Installazione Principale"

    ''' <summary>
    ''' Installazione TalreDor in background su thread separato
    ''' </summary>
    Private Sub InstallTalreDorBackground(sender As Object, e As DoWorkEventArgs)
        Try
            WriteToLog("=== INIZIO INSTALLAZIONE WINGOGE2 ===")

            ' --- Caso rete: se si punta ad una cartella di rete il processo "client" NON deve installare/riconfigurare SQL locale ---
            If IsNetworkPath(installPath) Then
                ' Controllo preventivo: verifica che installPath sia una cartella di rete raggiungibile
                UpdateProgress(10, "Verifica archivi di rete...")
                ' Preferisci Db.ini nella cartella esplicita come sorgente dell'IP/porta
                Dim explicitDbIni As String = Path.Combine(installPath, "Db.ini")
                Dim localConn As String = ""
                Dim connSquadrato As Boolean = False
                ' Db.ini holds a whole connection string, read and trimmed. If it opens, the
                ' folder test below is skipped.
                If File.Exists(explicitDbIni) Then
                    localConn = File.ReadAllText(explicitDbIni).Trim()
                    WriteToLog("Connessione (rete) letta da Db.ini (mascherata): " & MaskConnectionString(localConn))
                    ' Prova di connessione veloce
                    Try
                        ' connSquadrato becomes True only when Open succeeds. Any failure is
                        ' logged and leaves it False.
                        Using c As New SqlClient.SqlConnection(localConn)
                            c.Open()
                            connSquadrato = c.State = ConnectionState.Open
                        End Using
                    Catch exV As Exception
                        WriteToLog("Verifica connessione rete fallita: " & exV.Message)
                    End Try
                Else
                    WriteToLog("Db.ini non trovato nella cartella di rete: " & explicitDbIni)
                End If

                ' Se la verifica diretta non ha avuto successo, usa il controllo originale (che tenta UNC fallback)
                If Not connSquadrato Then
                    Dim okFolder As Boolean = False
                    Try
                        ' An exception from the folder test counts the same as a failed test.
                        okFolder = Utility.Util.TestFolderArchivi(installPath, True)
                    Catch
                        okFolder = False
                    End Try
                    If Not okFolder Then
                        ' Defaults to Yes. If showing the dialog throws, the empty Catch keeps Yes
                        ' and setup goes on as a client.
                        Dim dr As DialogResult = DialogResult.Yes
                        Try
                            ' This runs on the worker thread, so the dialog is shown through
                            ' Invoke on the UI thread. Invoke blocks until the user answers, so dr
                            ' is set before it is tested below.
                            If Me.InvokeRequired Then
                                Me.Invoke(Sub()
                                              dr = MessageBox.Show("Attenzione: La cartella indicata non sembra contenere gli archivi di TalreDor o non è raggiungibile." & vbCrLf &
                                                 "Vuoi comunque impostare questo PC come CLIENT collegato al server di rete?", "TalreDor", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                                          End Sub)
                            Else
                                dr = MessageBox.Show("Attenzione: La cartella indicata non sembra contenere gli archivi di TalreDor o non è raggiungibile." & vbCrLf &
                                                 "Vuoi comunque impostare questo PC come CLIENT collegato al server di rete?", "TalreDor", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                            End If
                        Catch
                        End Try
                        ' Only an explicit No aborts. The exception reaches the outer Catch, which
                        ' sets e.Result to False, and the completed handler then calls
                        ' CancelInstallation(True).
                        If dr = DialogResult.No Then
                            Throw New Exception("Cartella rete non valida o non raggiungibile. Operazione annullata dall'utente.")
                        End If
                    End If
                End If

                ' Configura come CLIENT nel registro (senza toccare SQL locale)
                PersistDirTxtForAllUsers(installPath, "CLIENT")
                ' The network branch ends here. SQL install, firewall, service restart, restore,
                ' connection test and shortcuts all run only for a local path.
                UpdateProgress(100, "Configurazione completata (connessione rete)")
                WriteToLog("Archivi di rete configurati. Nessuna installazione locale del motore SQL eseguita.")
                ' True sends the completed handler to CompleteInstallation, the same as a full
                ' local install.
                e.Result = True
                Return
            End If

            ' ----------------------------------------------------------
            ' Rileva stato istanza SQL TiSqlExpress e decidi se
            ' installare/reinstallare oppure saltare l'installazione.
            ' ----------------------------------------------------------
            Dim sqlState As SqlInstanceState = EvaluateInstanceState(DefaultInstanceName)
            ' Only InstalledAndConnectable skips the engine setup. InstalledButCannotConnect
            ' uninstalls and then falls through to a fresh install below.
            Dim skipInstall As Boolean = False

            Select Case sqlState
                Case SqlInstanceState.InstalledAndConnectable
                    WriteToLog($"Istanza SQL '{DefaultInstanceName}' presente e raggiungibile. Salto installazione del motore.")
                    skipInstall = True
                Case SqlInstanceState.InstalledButCannotConnect
                    WriteToLog($"Istanza SQL '{DefaultInstanceName}' presente ma NON raggiungibile. Procedo con disinstallazione e reinstallazione.")
                    UpdateProgress(8, "Preparazione disinstallazione SQL Server...")
                    EnsureSqlSetupAvailable()
                    UninstallSqlServer()
                    UpdateProgress(9, "Preparazione reinstallazione SQL Server...")
                Case SqlInstanceState.NotInstalled
                    WriteToLog($"Istanza SQL '{DefaultInstanceName}' non presente. Procedo con installazione.")
            End Select

            ' Se NON saltiamo l'installazione, estrai e installa SQL
            If Not skipInstall Then
                ' 1. Estrazione setup SQL Server
                UpdateProgress(10, "Estrazione file SQL Server...")
                WriteToLog("Fase 1: Estrazione file SQL Server")
                EnsureSqlSetupAvailable()

                ' 2. Installazione SQL Server
                UpdateProgress(30, "Installazione SQL Server in corso...")
                WriteToLog("Fase 2: Installazione SQL Server")
                InstallSqlServer()
            End If

            ' Regole firewall e riavvio servizio SQL
            UpdateProgress(40, "Impostazioni rete e servizio SQL...")
            ' These run even when the install was skipped, so every local run reapplies the
            ' firewall rules and restarts the instance.
            ApplyFirewallRules()
            RestartSqlService(DefaultInstanceName)

            ' 3. Configurazione archivi
            UpdateProgress(50, "Configurazione archivi...")
            WriteToLog("Fase 3: Configurazione archivi")
            ConfigureArchivesFromIni()

            ' 4. Ripristino database
            UpdateProgress(70, "Ripristino database...")
            WriteToLog("Fase 4: Ripristino database")
            RestoreBothDatabases()

            ' 5. Test connessione SQL Server
            UpdateProgress(85, "Test connessione SQL Server...")
            WriteToLog("Fase 5: Test connessione SQL Server")
            TestSqlServerConnection()

            ' 6. Creazione collegamenti
            UpdateProgress(95, "Creazione collegamenti...")
            WriteToLog("Fase 6: Creazione collegamenti")
            CreateShortcuts()

            UpdateProgress(100, "Installazione completata!")
            WriteToLog("=== INSTALLAZIONE WINGOGE2 COMPLETATA CON SUCCESSO ===")

            ' InstallTalreDorCompleted reads e.Result. Any exception in the steps above lands in
            ' the Catch and yields False instead.
            e.Result = True

        Catch ex As Exception
            WriteToLog($"=== ERRORE DURANTE L'INSTALLAZIONE: {ex.Message} ===")
            WriteToLog($"Stack trace: {ex.StackTrace}")

            e.Result = False
        End Try
    End Sub

    ''' <summary>
    ''' Callback completamento installazione
    ''' </summary>
    Private Sub InstallTalreDorCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        ' A Nothing or False result both take the error path.
        If Not isInstalling Then Return
        If e.Result IsNot Nothing AndAlso CBool(e.Result) Then
            CompleteInstallation()
        Else
            CancelInstallation(True)
        End If
    End Sub

    ''' <summary>
    ''' Aggiorna progress bar e status con sistema di progress fluido
    ''' </summary>
    Private Sub UpdateProgress(percentage As Integer, status As String)
        ' Called from the worker thread. Invoke re-enters this method on the UI thread and waits,
        ' so the worker pauses until the labels are updated.
        If Me.InvokeRequired Then
            Me.Invoke(Sub() UpdateProgress(percentage, status))
            If Not isInstalling Then Throw New OperationCanceledException("Installazione annullata dall'utente.")
            Return
        End If

        ' Imposta target progress per animazione fluida
        targetProgress = Math.Min(percentage, 100)

        ' Aggiorna lo status
        lblProgressStatus.Text = $"{status}"

        ' Aggiorna la percentuale nella label grande
        lblProgressPercent.Text = $"{percentage}%"


        ' Pumps pending messages so the new label text repaints immediately.
        Application.DoEvents()
        ' Anima il testo accattivante ogni volta che il progress aumenta (solo durante l'installazione)
        Try
            ' Rotating messages advance only while isInstalling is True. Any failure here is
            ' ignored so progress reporting never stops the install.
            If isInstalling AndAlso rotatingMessages IsNot Nothing AndAlso rotatingMessages.Count > 0 Then
                ShowNextRotatingMessage()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Completa installazione con successo
    ''' </summary>
    Private Sub CompleteInstallation()
        ' Step 3 is the final step shown by the step indicators.
        currentStep = 3
        UpdateStepIndicators()

        UpdateProgress(100, "Installazione completata!")
        ' Assicura che la progress bar mostri esattamente 100% al termine
        Try
            ' UpdateProgress sets only the target, so the bar is forced to 100 here directly.
            progressBar.Value = 100
            lblProgressPercent.Text = "100%"
        Catch
            ' Non critico
        End Try

        ' Ferma i timer di progress e animazione per evitare che sovrascrivano la percentuale
        TimerProgress.Stop()
        ' Both timers are stopped after the value is forced, so neither can overwrite the final
        ' 100%.
        TimerAnimation.Stop()
        ' With isInstalling False, btnCancel (now "Chiudi") closes the form instead of cancelling.
        isInstalling = False

        WriteToLog("Installazione di TalreDor completata con successo!")

        ' Salva informazioni installazione
        Try
            ' For a network path this follows the earlier call with "CLIENT", so the value is
            ' saved a second time with Nothing.
            PersistDirTxtForAllUsers(installPath, Nothing)

            ' Salva anche la data/ora della prima installazione
            Try
                ' The fallback writes a 24-hour, year-first timestamp in the form yyyy-MM-dd
                ' HH:mm:ss.
                SaveSetting("TalreDor", "Cartelle", "DtPrimaVolta", CommonExtend.ToStringLongSQLm(Date.Now))
            Catch
                ' Fallback se il convertitore non è disponibile
                SaveSetting("TalreDor", "Cartelle", "DtPrimaVolta", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"))
            End Try
        Catch ex As Exception
            WriteToLog("Errore salvataggio DirTxt: " & ex.Message)
        End Try

        ' Invia traccia di installazione completata
        Try
            ' Completion tracking is best effort. Any failure collecting the data or sending it is
            ' ignored.
            Dim bit = If(Environment.Is64BitOperatingSystem, "64 bit", "32 bit")
            Dim pe As String = Utility.Util.FirstMLicense()
            Dim piva As String = GetSetting("TalreDor", "Licenze", "PartitaIva", "")
            Dim nomePc As String = System.Environment.MachineName
            Dim nomeUtente As String = System.Environment.UserName
            Dim ipLocali As String = Utility.Util.GetLocalIPAddress()
            Dim versione As String = CommonExtend.ToStringVer(Utility.LOGGERINIT.Version)
            Dim seriale As String = GetSetting("TalreDor", "SnHd", "SnHd", "")
            Dim n As String = "PIVA=" & ",*" & "PC=" & nomePc & ",UTENTE=" & nomeUtente & "(" & If(Utility.Util.isAdmin(), "Amministratore", "Non Amministratore") & ")," & "IPLOCALI=" & ipLocali & "SERIALE=" & seriale
            Dim tipoInstall As String = Convert.ToInt32(LogTrackType.EndSetup).ToString()
            WincogeXml.WincogeWs.Track2("", "Finita installazione TalreDor " & bit, pe, "", piva, versione, n, tipoInstall)
        Catch
            ' Non critico
        End Try

        ' Aggiorna bottoni
        btnInstall.Visible = False
        btnCancel.Text = "Chiudi"

        ' DefaultDesktopOnly shows the box on the active desktop, not owned by this form. It is
        ' modal, so the launch check waits until it is closed.
        MessageBox.Show("Il software gestionale è pronto! Aprire TalreDor dall'icona sul desktop." & vbCrLf &
                        "Per qualunque informazione noi ci siamo: 011 555 0100", "Installazione TalreDor", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        ' Verifica se la connessione di rete è raggiungibile prima di tentare l'avvio
        ' quando stiamo usando archivi collegati su rete.
        Dim okToLaunch As Boolean = True
        ' Only network paths are checked. A local install always launches, and any unexpected
        ' exception blocks the launch.
        Try
            If IsNetworkPath(installPath) Then
                ' A missing share is caught before any connection attempt. If the folder exists
                ' but Db.ini does not, okToLaunch stays True.
                okToLaunch = Directory.Exists(installPath)
                If okToLaunch Then
                    Dim dbIni As String = Path.Combine(installPath, "Db.ini")
                    If File.Exists(dbIni) Then
                        Dim connStr As String = File.ReadAllText(dbIni).Trim()
                        Try
                            Using c As New SqlClient.SqlConnection(connStr)
                                c.Open()
                                okToLaunch = (c.State = ConnectionState.Open)
                            End Using
                        Catch
                            okToLaunch = False
                        End Try
                    End If
                End If
            End If
        Catch
            okToLaunch = False
        End Try

        ' Avvia l'applicazione solo se il percorso è raggiungibile
        If okToLaunch Then
            LaunchTalreDor()
        Else
            Try
                MessageBox.Show("Percorso o connessione di rete non raggiungibili in questo momento. TalreDor non è stato avviato automaticamente.", "TalreDor", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Catch
            End Try
        End If
        ' The form closes whether or not TalreDor was launched.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Annulla installazione
    ''' </summary>
    ''' <param name="isError">partita per causa errore </param>
    Private Sub CancelInstallation(Optional isError As Boolean = False)
        ' This resets the UI state: it stops the timers and returns from the progress panel to the
        ' content panel.
        isInstalling = False
        ' Ferma anche i timer per evitare aggiornamenti successivi
        TimerProgress.Stop()
        TimerAnimation.Stop()

        If isError Then
            ' Messaggio personalizzato e istituzionale per l'utente in caso di errore
            Try
                MessageBox.Show("L’installazione non è stata completata correttamente." & vbCrLf & vbCrLf &
                                "In alcuni casi si tratta di una condizione temporanea facilmente risolvibile." & vbCrLf & vbCrLf &
                                "Per procedere, ti consigliamo di:" & vbCrLf &
                                "1. Riavviare il computer e ripetere l’installazione." & vbCrLf &
                                "2. Se il problema dovesse persistere, contatta il nostro supporto tecnico:" & vbCrLf &
                                "   ✉  supporto@assistenza.example" & vbCrLf &
                                "   ☎  011 555 0100" & vbCrLf & vbCrLf &
                                "Orari di assistenza: lunedì – venerdì, 9:00 – 12:30" & vbCrLf & vbCrLf &
                                "Il team TalreDor è a tua disposizione per risolvere rapidamente la situazione.", "Installazione TalreDor",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                WriteToLog("Installazione non completata - mostrato messaggio istituzionale all’utente")
            Catch ex As Exception
                WriteToLog($"Errore durante la visualizzazione del messaggio di errore: {ex.Message}")
            End Try
        End If

        pnlProgress.Visible = False
        pnlContent.Visible = True

        If isError Then
            WriteToLog("Installazione fallita.")
        Else
            WriteToLog("Installazione annullata.")
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' During installation the button only runs CancelInstallation. Otherwise it closes the
        ' form.
        If isInstalling Then
            CancelInstallation()
        Else
            Me.Close()
        End If
    End Sub

#End Region

#Region "Gestione Configurazione"

    ''' <summary>
    ''' Valida e corregge il file di configurazione SQL Server
    ''' </summary>
    Private Sub ValidateAndFixConfigFile(configPath As String)
        ' Every error here is logged and swallowed, including the one CreateDefaultConfigFile
        ' rethrows, so the caller always continues.
        Try
            WriteToLog("Validazione file di configurazione SQL Server...")

            If Not File.Exists(configPath) Then
                WriteToLog("File di configurazione non trovato, creazione nuovo file...")
                CreateDefaultConfigFile(configPath)
                Return
            End If

            ' Leggi il file esistente
            Dim existingContent As String = File.ReadAllText(configPath)

            ' Verifica se contiene parametri non validi per SQL Server Express
            Dim invalidParams As String() = {"AGTSVCSTARTUPTYPE", "AGTSVCACCOUNT", "ISSVCSTARTUPTYPE", "ASSVCSTARTUPTYPE", "RSSVCSTARTUPTYPE", "PCUSOURCE"}
            ' A single match is enough to rebuild the whole file. Existing settings are replaced,
            ' not merged.
            Dim hasInvalidParams As Boolean = False

            For Each param In invalidParams
                ' This is a case-sensitive substring test, so a name that appears only inside a
                ' comment line also counts.
                If existingContent.Contains(param) Then
                    WriteToLog($"ATTENZIONE: Trovato parametro non valido per Express: {param}")
                    hasInvalidParams = True
                End If
            Next

            If hasInvalidParams Then
                WriteToLog("Creazione file di configurazione corretto per SQL Server Express...")

                ' Backup del file originale
                Dim backupPath As String = configPath & ".backup"
                ' Overwrites any earlier .backup, so only the most recent original is kept.
                File.Copy(configPath, backupPath, True)
                WriteToLog($"Backup file originale: {backupPath}")

                ' Ricrea il file corretto
                CreateDefaultConfigFile(configPath)
            Else
                WriteToLog("File di configurazione valido")
            End If

        Catch ex As Exception
            WriteToLog($"Errore durante validazione config: {ex.Message}")
            ' Non bloccare l'installazione per questo errore
        End Try
    End Sub

    ''' <summary>
    ''' Crea un file di configurazione SQL Server ottimizzato per installazione silenziosa
    ''' </summary>
    Private Sub CreateDefaultConfigFile(configPath As String)
        Try
            WriteToLog("Creazione file di configurazione SQL Server Express ottimizzato...")

            Dim sb As New StringBuilder()

            ' Header del file
            sb.AppendLine("; SQL Server Express - Configurazione Installazione Silenziosa")
            sb.AppendLine("; Generato automaticamente")
            sb.AppendLine("")

            ' Sezione principale
            sb.AppendLine("[OPTIONS]")
            sb.AppendLine("")

            ' Parametri base installazione
            sb.AppendLine("; Parametri base")
            sb.AppendLine("ACTION=""Install""")
            sb.AppendLine("IACCEPTSQLSERVERLICENSETERMS=""True""")
            sb.AppendLine("ENU=""True""")
            sb.AppendLine("QUIET=""True""")
            sb.AppendLine("QUIETSIMPLE=""False""")
            sb.AppendLine("SUPPRESSPRIVACYSTATEMENTNOTICE=""True""")
            sb.AppendLine("")

            ' Funzionalità e istanza
            sb.AppendLine("; Features e istanza")
            sb.AppendLine("FEATURES=SQLENGINE")
            ' This literal must stay equal to DefaultInstanceName. The rest of the installer tests
            ' and restarts the instance by that constant.
            sb.AppendLine("INSTANCENAME=""TiSqlExpress""")
            sb.AppendLine("INSTANCEID=""TiSqlExpress""")
            sb.AppendLine("")

            ' Sicurezza
            sb.AppendLine("; Autenticazione")
            ' SQL mode enables SQL logins alongside Windows authentication, which is why SAPWD is
            ' set.
            sb.AppendLine("SECURITYMODE=""SQL""")
            sb.AppendLine("SAPWD=""<SA_PASSWORD>""")
            sb.AppendLine("SQLSYSADMINACCOUNTS=""BUILTIN\Administrators""")
            sb.AppendLine("ADDCURRENTUSERASSQLADMIN=""True""")
            sb.AppendLine("")

            ' Account servizi - SISTEMA per evitare problemi di password
            sb.AppendLine("; Account servizi (usa NT AUTHORITY\SYSTEM)")
            sb.AppendLine("SQLSVCACCOUNT=""NT AUTHORITY\SYSTEM""")
            sb.AppendLine("SQLSVCSTARTUPTYPE=""Automatic""")
            sb.AppendLine("SQLSVCINSTANTFILEINIT=""True""")
            sb.AppendLine("")

            ' Browser SQL
            sb.AppendLine("; Browser SQL")
            ' With the Browser service disabled, a named instance is not located by name over the
            ' network, so clients need an explicit port.
            sb.AppendLine("BROWSERSVCSTARTUPTYPE=""Disabled""")
            sb.AppendLine("")

            ' Configurazione rete
            sb.AppendLine("; Rete")
            ' TCP is the only network protocol enabled. Named Pipes is turned off on the next
            ' line.
            sb.AppendLine("TCPENABLED=""1""")
            sb.AppendLine("NPENABLED=""0""")
            sb.AppendLine("")

            ' Aggiornamenti e telemetria
            sb.AppendLine("; Aggiornamenti e telemetria")
            sb.AppendLine("UpdateEnabled=""False""")
            sb.AppendLine("USEMICROSOFTUPDATE=""False""")
            sb.AppendLine("SQMREPORTING=""False""")
            sb.AppendLine("ERRORREPORTING=""False""")

            ' Scrive il file con encoding UTF-8
            File.WriteAllText(configPath, sb.ToString())

            WriteToLog("=== FILE DI CONFIGURAZIONE CREATO ===")
            WriteToLog($"Percorso: {configPath}")
            WriteToLog("Parametri principali:")
            WriteToLog("  - Istanza: TiSqlExpress")
            WriteToLog("  - Password SA: ********")
            WriteToLog("  - Account servizio: NT AUTHORITY\SYSTEM")
            WriteToLog("  - Modalità: QUIET (completamente silenziosa)")
            WriteToLog("  - TCP/IP: Abilitato")
            WriteToLog("  - Named Pipes: Disabilitato")
            WriteToLog("  - Admin: BUILTIN\Administrators + utente corrente")
            WriteToLog("  - Privacy notice: Soppressa")
            WriteToLog($"  - Dimensione file: {New FileInfo(configPath).Length} bytes")

        Catch ex As Exception
            WriteToLog($"Errore durante creazione file config: {ex.Message}")
            ' Rethrown so callers can see the failure. ValidateAndFixConfigFile still swallows it.
            Throw
        End Try
    End Sub

#End Region

#Region "Metodi di utilità aggiuntivi"

    ''' <summary>
    ''' Verifica prerequisiti di sistema per SQL Server
    ''' </summary>
    Private Sub CheckPrerequisites()
        Try
            WriteToLog("Verifica prerequisiti SQL Server...")

            ' Verifica privilegi amministratore
            Dim isAdmin As Boolean = False
            Try
                Dim identity = WindowsIdentity.GetCurrent()
                Dim principal = New WindowsPrincipal(identity)
                isAdmin = principal.IsInRole(WindowsBuiltInRole.Administrator)
            Catch
                isAdmin = False
            End Try

            ' The admin check is only logged. A missing privilege does not stop anything here.
            WriteToLog($"Privilegi amministratore: {If(isAdmin, "OK", "MANCANTI")}")

            ' Verifica spazio disco
            Dim drive As New DriveInfo(Path.GetPathRoot(Environment.SystemDirectory))
            ' Bytes divided by 1073741824. For example, 5368709120 free bytes gives 5.00 GB. The
            ' drive is the one holding the system directory, whatever its letter.
            Dim freeSpaceGB As Double = drive.AvailableFreeSpace / (1024 * 1024 * 1024)
            WriteToLog($"Spazio disponibile su disco C: {freeSpaceGB:F2} GB")

            ' Low space is only logged, not enforced.
            If freeSpaceGB < 2 Then
                WriteToLog("ATTENZIONE: Spazio su disco insufficiente (< 2 GB)")
            End If

            ' Verifica istanze SQL Server esistenti
            Try
                Dim existingInstances = GetInstalledSqlInstances()
                WriteToLog($"Istanze SQL Server esistenti: {existingInstances.Count}")

                For Each instance In existingInstances
                    WriteToLog($"- {instance}")
                Next
            Catch ex As Exception
                WriteToLog($"Errore verifica istanze SQL: {ex.Message}")
            End Try

            ' Verifica versione .NET Framework
            Try
                ' Environment.Version is the runtime version, 4.0.30319.x for any 4.x framework,
                ' not the framework product version.
                Dim dotNetVersion = Environment.Version
                WriteToLog($"Versione .NET Framework: {dotNetVersion}")
            Catch ex As Exception
                WriteToLog($"Errore verifica .NET: {ex.Message}")
            End Try

            WriteToLog("Verifica prerequisiti completata")

        Catch ex As Exception
            WriteToLog($"Errore durante verifica prerequisiti: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Ottiene le istanze SQL Server installate sul sistema
    ''' </summary>
    Private Function GetInstalledSqlInstances() As List(Of String)
        Dim instances As New List(Of String)

        Try
            ' Verifica registry per SQL Server
            ' Prima controlla nella vista predefinita
            Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server\Instance Names\SQL")
                If key IsNot Nothing Then
                    For Each valueName In key.GetValueNames()
                        ' Each value name under Instance Names\SQL is an instance name. It is
                        ' prefixed with the machine name to form MACHINE\INSTANCE.
                        instances.Add($"{Environment.MachineName}\{valueName}")
                    Next
                End If
            End Using

            ' Controlla nella vista 32-bit esplicitamente
            Using baseKey = Microsoft.Win32.RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
                Using key32 = baseKey.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server\Instance Names\SQL")
                    If key32 IsNot Nothing Then
                        For Each valueName In key32.GetValueNames()
                            Dim instanceName = $"{Environment.MachineName}\{valueName}"
                            If Not instances.Contains(instanceName) Then
                                instances.Add(instanceName)
                            End If
                        Next
                    End If
                End Using
            End Using

        Catch ex As Exception
            ' On a registry error the instances gathered so far are still returned.
            WriteToLog($"Errore lettura registry SQL: {ex.Message}")
        End Try

        Return instances
    End Function

    ''' <summary>
    ''' Verifica se un'istanza specifica è già installata
    ''' </summary>
    Private Function InstanceAlreadyInstalled(instanceShortName As String) As Boolean
        Try
            Dim fullName = $"{Environment.MachineName}\{instanceShortName}"
            Dim existingInstances = GetInstalledSqlInstances()
            ' The match is an exact comparison that ignores case, so only a listed name equal to
            ' MACHINE\name counts as installed.
            Return existingInstances.Any(Function(i) String.Equals(i, fullName, StringComparison.OrdinalIgnoreCase))
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Verifica la presenza e legge i log di SQL Server
    ''' </summary>
    Private Sub CheckSqlServerLogs()
        Try
            WriteToLog("Ricerca log SQL Server...")

            ' Percorsi comuni per i log di SQL Server
            Dim logPaths As String() = {
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "Microsoft SQL Server", "Setup Bootstrap", "Log"),
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86), "Microsoft SQL Server", "Setup Bootstrap", "Log"),
                Path.Combine({Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Microsoft", "Microsoft SQL Server", "Setup Bootstrap", "Log"})
            }

            For Each logPath In logPaths
                If Directory.Exists(logPath) Then
                    WriteToLog($"Log root trovata: {logPath}")

                    ' Elenca TUTTE le sottocartelle (nessun filtro sul nome istanza)
                    Dim subDirs = Directory.GetDirectories(logPath)
                    ' Sorts newest first by folder write time, so subDirs(0) is the latest setup
                    ' run.
                    Array.Sort(subDirs, Function(a, b) Directory.GetLastWriteTime(b).CompareTo(Directory.GetLastWriteTime(a)))

                    If subDirs.Length = 0 Then
                        ' Non è necessariamente un errore se l'istanza è appena stata installata
                    Else
                        ' Prendi la cartella più recente
                        Dim latestDir As String = subDirs(0)
                        WriteToLog($"Cartella log più recente: {latestDir}")

                        ' Elenca TUTTI i file log rilevanti in quella cartella
                        Dim allLogFiles As New List(Of String)
                        ' *.log files are searched recursively. Detail.txt and Summary.txt come
                        ' only from the top level. Distinct then drops repeats before the five
                        ' newest files are kept.
                        allLogFiles.AddRange(Directory.GetFiles(latestDir, "*.log", SearchOption.AllDirectories))
                        allLogFiles.AddRange(Directory.GetFiles(latestDir, "Detail.txt", SearchOption.TopDirectoryOnly))
                        allLogFiles.AddRange(Directory.GetFiles(latestDir, "Summary.txt", SearchOption.TopDirectoryOnly))

                        ' Leggi gli ultimi 5 file più recenti per keyword
                        allLogFiles = allLogFiles.Distinct().OrderByDescending(Function(f) File.GetLastWriteTime(f)).Take(5).ToList()

                        For Each logFile As String In allLogFiles
                            Try
                                WriteToLog($"Analisi filelog: {Path.GetFileName(logFile)}")
                                ' Splitting on Environment.NewLine leaves a file with bare LF
                                ' endings as one single line.
                                Dim lines() As String = File.ReadAllText(logFile).Split({Environment.NewLine}, StringSplitOptions.None)
                                Dim keyLines As New List(Of String)
                                For Each line In lines
                                    Dim lowerLine = line.ToLowerInvariant()
                                    ' Lines are lowercased before matching, so every keyword here
                                    ' must be written in lower case.
                                    If lowerLine.Contains("0x84b40003") OrElse lowerLine.Contains("the setting '") OrElse lowerLine.Contains("error") OrElse lowerLine.Contains("failed") OrElse lowerLine.Contains("exception") Then
                                        keyLines.Add(line.Trim())
                                    End If
                                Next
                                If keyLines.Count > 0 Then
                                    WriteToLog($"Righe rilevanti in {Path.GetFileName(logFile)} (max 8):")
                                    ' At most 8 matching lines per file are logged, to keep the
                                    ' log short.
                                    For Each l As String In keyLines.Take(8)
                                        WriteToLog("  " & l)
                                    Next
                                End If
                            Catch exLog As Exception
                                WriteToLog($"Errore lettura file log: {exLog.Message}")
                            End Try
                        Next
                    End If
                End If
            Next

        Catch ex As Exception
            WriteToLog($"Errore durante ricerca log SQL Server: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Scrive un messaggio nel log applicativo
    ''' </summary>
    Private Shared Sub WriteToLog(message As String)
        ' Logging never throws, and it does nothing when no logger is configured. Being Shared, it
        ' can be called from any thread.
        Try
            Dim logger As Extensions.Logger = Utility.LOGGERINIT.myLogger
            If logger IsNot Nothing Then
                logger.Debug(message, "")
            End If
        Catch
        End Try
    End Sub

#End Region

End Class
