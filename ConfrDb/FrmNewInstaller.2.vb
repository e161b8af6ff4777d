' A three-step installer wizard that first makes sure it runs as administrator, relaunching itself
' through the runas verb with an /elevatedinstaller argument when it does not. On load it reports
' the opening through a tracking call, takes the archive path from Db.ini or falls back to
' CALVELIN, and creates SqlServerInstallConfig.ini beside the executable if it is missing. The
' path lives in installPath, which the text box and the folder picker both update. Path
' verification reads Db.ini, takes its Data Source, checks the local SQL service or pings the
' remote server, then opens a connection and moves currentStep to 2 on success. The install button
' switches to the progress panel, starts both timers and runs the installation on a
' BackgroundWorker.
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Security.Principal
Imports System.Windows.Forms
Imports System.Text
Imports System.Threading
Imports System.Data.SqlClient

Partial Public Class FrmNewInstaller
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ProgrammaCespiti and ProgrammaLotti are read only in InitializeForm to choose the subtitle,
    ''' so they must be set before the form loads; if both are True, the Cespiti text wins.
    ''' </summary>
    Public Property ProgrammaCespiti As Boolean = False
    Public Property ProgrammaLotti As Boolean = False
    Public Property SqlServerFunziona As Boolean = True
    Public Property FlagSqlVisible As Boolean = False
    ''' <summary>
    ''' currentStep is the wizard step from 1 to 3; UpdateStepIndicators highlights every step up to
    ''' and including this value.
    ''' </summary>
    Private currentStep As Integer = 1
    ''' <summary>
    ''' Set by StartInstallation and checked by btnInstall_Click so that further clicks are ignored
    ''' once installation has started.
    ''' </summary>
    Private isInstalling As Boolean = False
    Dim pippo As String = "c:\calvelin"
    ' The proposed archive folder is CALVELIN at the root of the program's drive (C:\CALVELIN on Windows).
    Private Shared ReadOnly CartellaPredefinita As String = Path.Combine(Path.GetPathRoot(Application.StartupPath), "CALVELIN")
    ''' <summary>
    ''' Replaced in InitializeForm by the folder read from Db.ini, and afterwards kept equal to the
    ''' trimmed text box content by txtInstallPath_TextChanged.
    ''' </summary>
    Private installPath As String = CartellaPredefinita
    Private installingProcessIds As New List(Of Integer)
    Private cancelledByUser As Boolean = False
    Private animationStep As Integer = 0
    Private targetProgress As Integer = 0
    Private rotatingMessages As New List(Of String)
    Private rotatingIndex As Integer = -1

    ' -----------------------------------------------------------
    ' HELPER: Rilevamento Privilegi & Self-Elevation
    ' -----------------------------------------------------------
    Private ReadOnly Property IsElevatedFlag As Boolean
        Get
            ' Looks for the token --elevated anywhere on the command line, ignoring case; if
            ' reading the arguments throws, it reports False.
            Try
                Dim args = Environment.GetCommandLineArgs()
                Return args.Any(Function(a) a.Equals("--elevated", StringComparison.OrdinalIgnoreCase))
            Catch
                Return False
            End Try
        End Get
    End Property

    Private ReadOnly Property IsElevatedInstallerFlag As Boolean
        Get
            ' The /elevatedinstaller token is the one EnsureElevated appends when it relaunches,
            ' so its presence marks the second, relaunched instance.
            Try
                Dim args = Environment.GetCommandLineArgs()
                Return args.Any(Function(a) a.Equals("/elevatedinstaller", StringComparison.OrdinalIgnoreCase))
            Catch
                Return False
            End Try
        End Get
    End Property

    Public Sub New()
        Dim dummy = Me.IsElevatedInstallerFlag
        ' Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Checks whether the current Windows identity is in the built-in Administrators role. Under
    ''' UAC an administrator's unelevated token reports False here. Any failure also returns False,
    ''' which makes EnsureElevated attempt a relaunch.
    ''' </summary>
    Private Function IsRunningAsAdministrator() As Boolean
        Try
            Dim identity = WindowsIdentity.GetCurrent()
            Dim principal = New WindowsPrincipal(identity)
            Return principal.IsInRole(WindowsBuiltInRole.Administrator)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns at once when already elevated. Otherwise it either gives up, if this is already the
    ''' relaunched copy, or starts an elevated copy and closes this form.
    ''' </summary>
    Private Sub EnsureElevated()
        If IsRunningAsAdministrator() Then Exit Sub

        ' Without this check, a relaunched copy that still lacked rights would relaunch again and
        ' again; here it warns and closes instead.
        If IsElevatedInstallerFlag Then
            WriteToLog("Esecuzione senza privilegi elevati nonostante flag /elevatedinstaller. Interruzione.")
            MessageBox.Show("Per eseguire l'operazione richiesta è necessaria l'esecuzione con privilegi elevati.",
                            "TalreDor", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        Try
            Dim psi As New ProcessStartInfo()
            psi.FileName = Application.ExecutablePath
            ' Skip(1) drops the executable path, which GetCommandLineArgs returns first, so only
            ' the user's original arguments are forwarded, followed by the marker token.
            Dim args As String = String.Join(" ", Environment.GetCommandLineArgs().Skip(1))
            If Not String.IsNullOrWhiteSpace(args) Then
                psi.Arguments = args & " /elevatedinstaller"
            Else
                psi.Arguments = "/elevatedinstaller"
            End If

            ' The runas verb only takes effect through the shell, so UseShellExecute must be True.
            ' If the user declines the UAC prompt, Process.Start throws and the Catch shows the
            ' error.
            psi.UseShellExecute = True
            psi.Verb = "runas"
            psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            WriteToLog("Rilancio con privilegi elevati...")
            Process.Start(psi)
        Catch ex As Exception
            WriteToLog($"Elevazione fallita: {ex.Message}")
            MessageBox.Show("Elevazione rifiutata o non riuscita. L'installazione non può proseguire.",
                            "TalreDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The unelevated form closes whether or not the relaunch succeeded; only the elevated
            ' copy continues the installation.
            Me.Close()
        End Try
    End Sub

    Private Sub FrmNewInstaller_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Verifica/applica elevazione
        EnsureElevated()
        ' EnsureElevated returns no result, so the role is checked again here; when it fails, the
        ' form is already closing and no initialization runs.
        If Not IsRunningAsAdministrator() Then Exit Sub

        ' A questo punto siamo elevati (o già admin)
        InitializeForm()

        Try
            ' Builds a description of the machine (OS bitness, machine name, user, admin state,
            ' local IP addresses, stored serial and license values) for the tracking call; any
            ' exception is swallowed so the installer still opens.
            Dim bit As String = If(Environment.Is64BitOperatingSystem, "64 bit", "32 bit")
            Dim sPiva = Utility.Util.FirstMLicense()
            Dim spOld As String = GetSetting("TalreDor", "Licenze", "PartitaIva", "")
            Dim sComputer = Environment.MachineName
            Dim sUser = Environment.UserName
            Dim sIpLocali = Utility.Util.GetLocalIPAddress()
            Dim sVersWr = Utility.LOGGERINIT.Version.ToStringVer()
            Dim sSerialeOid = GetSetting("TalreDor", "SnHd", "SnHd", "")
            Dim ind = ""
            Dim sVer As String = "PIVA=" & "," & "*PC=" & sComputer & ",UTENTE=" & sUser & "(" & If(Utility.Util.isAdmin(), "Amministratore", "Non Amministratore") & ")" & ",IPLOCALI=" & sIpLocali & "SERIALE=" & sSerialeOid
            Call WincogeXml.WincogeWs.Track2("", "Aperta installazione W2 " & bit, sPiva, ind, spOld, sVersWr, sVer, Convert.ToInt32(E_Prog.Installer).ToString)
        Catch
        End Try

        ' Draws the indicators for the initial currentStep of 1, so only step 1 is highlighted.
        UpdateStepIndicators()

        ' Verifica se esiste già il file di configurazione e crealo se non esiste
        Try
            ' The config file sits next to the executable. A failure to create it is only logged,
            ' so loading continues.
            Dim configPath As String = Path.Combine(Application.StartupPath, "SqlServerInstallConfig.ini")
            If Not File.Exists(configPath) Then
                WriteToLog("File di configurazione SQL Server non trovato all'avvio, creazione in corso...")
                CreateDefaultConfigFile(configPath)
                WriteToLog("File di configurazione SQL Server creato all'avvio dell'applicazione")
            End If
        Catch ex As Exception
            WriteToLog($"Errore durante creazione file config all'avvio: {ex.Message}")
        End Try

    End Sub

    Private Sub InitializeForm()

        ' Imposta il PATH a quello realmente letto da Db.ini
        Try
            ' A blank result and an exception both lead to the same CartellaPredefinita fallback.
            Dim dirLetto = Utility.Util.DirTxtLegge()
            If Not String.IsNullOrWhiteSpace(dirLetto) Then
                installPath = dirLetto
            Else
                ' Fallback se Db.ini non è raggiungibile
                installPath = CartellaPredefinita
            End If
        Catch
            installPath = CartellaPredefinita
        End Try

        ' Imposta il percorso nel campo testo
        txtInstallPath.Text = installPath

        If ProgrammaCespiti Then
            lblSubtitle.Text = "Software gestionale specifico per la gestione dei Cespiti"
        ElseIf ProgrammaLotti Then
            lblSubtitle.Text = "Software gestionale specifico per la gestione della Tracciabilità dei Lotti."
        End If

        ' Nascondi il panel di progresso inizialmente
        pnlProgress.Visible = False

        ' Configura i timer
        TimerProgress.Interval = 100
        ' TimerProgress is set to 100 ms here, but StartInstallation changes it to 7000 ms before
        ' starting it.
        TimerAnimation.Interval = 50
    End Sub

    Private Sub ApplyFirewallRules()
        Try
            WriteToLog("Apertura regole firewall SQL (TCP/UDP) su subnet locale...")
            Dim tcpRuleArgs As String = $"advfirewall firewall add rule name=SQLPortTCP dir=In protocol=tcp service=MSSQL${DefaultInstanceName} action=allow remoteip=localsubnet profile=any"
            Dim udpRuleArgs As String = "advfirewall firewall add rule name=SQLPortUDP dir=In protocol=udp localport=1434 action=allow remoteip=localsubnet profile=any"
            Dim exe As String = "netsh"
            ' Both rules allow inbound traffic from the local subnet only: TCP to the instance's
            ' service alone (its port is dynamic), UDP to the SQL Browser port 1434. Each netsh call
            ' is awaited so its exit code can be logged. An exception on the first call skips the
            ' second, because the Try wraps the whole loop.
            For Each args In New String() {tcpRuleArgs, udpRuleArgs}
                Dim psi As New ProcessStartInfo(exe, args)
                psi.UseShellExecute = True
                psi.Verb = "runas"
                psi.CreateNoWindow = True
                psi.WindowStyle = ProcessWindowStyle.Hidden
                Using p As Process = Process.Start(psi)
                    p.WaitForExit()
                    WriteToLog($"netsh {args} => ExitCode {p.ExitCode}")
                End Using
            Next
        Catch ex As Exception
            WriteToLog($"Errore apertura firewall: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the service MSSQL$&lt;instanceName&gt;, for example "SQLEXPRESS" gives
    ''' MSSQL$SQLEXPRESS. It stops the service, then starts it, waiting up to 60 seconds for each.
    ''' WaitForStatus throws on timeout, which sends that step to the elevated net stop or net start
    ''' fallback. Errors inside the fallbacks are ignored.
    ''' </summary>
    Private Sub RestartSqlService(instanceName As String)
        Dim svcName As String = $"MSSQL${instanceName}"
        Try
            WriteToLog($"Riavvio servizio SQL Server: {svcName}")
            Using sc As New ServiceProcess.ServiceController(svcName)
                Try
                    ' The stop is skipped when the service is already stopped or does not accept
                    ' stop requests, and the start is still attempted.
                    If sc.Status <> ServiceProcess.ServiceControllerStatus.Stopped AndAlso sc.CanStop Then
                        sc.Stop()
                        sc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(60))
                    End If
                Catch ex As Exception
                    WriteToLog($"Stop servizio fallito, provo via 'net stop': {ex.Message}")
                    Try
                        Dim stopPsi As New ProcessStartInfo("net", $"stop {svcName}") With {
                            .UseShellExecute = True,
                            .Verb = "runas"
                        }
                        Process.Start(stopPsi).WaitForExit()
                    Catch
                    End Try
                End Try

                Try
                    sc.Start()
                    sc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(60))
                Catch ex As Exception
                    WriteToLog($"Start servizio fallito, provo via 'net start': {ex.Message}")
                    Try
                        Dim startPsi As New ProcessStartInfo("net", $"start {svcName}") With {
                            .UseShellExecute = True,
                            .Verb = "runas"
                        }
                        Process.Start(startPsi).WaitForExit()
                    Catch
                    End Try
                End Try
            End Using
        Catch ex As Exception
            WriteToLog($"Errore riavvio servizio {svcName}: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Each step is drawn orange with white bold text when currentStep has reached it, and dark
    ''' with grey regular text otherwise. For example, currentStep = 2 highlights steps 1 and 2 and
    ''' leaves step 3 dark. A new Font is created for each label on every call.
    ''' </summary>
    Private Sub UpdateStepIndicators()
        ' Aggiorna gli indicatori di step (1, 2, 3)
        If currentStep >= 1 Then
            pnlStep1Indicator.BackColor = Color.FromArgb(255, 128, 0)
            lblStep1.Font = New Font("Segoe UI Semibold", 11, FontStyle.Bold)
            lblStep1.ForeColor = Color.White
        Else
            pnlStep1Indicator.BackColor = Color.FromArgb(52, 73, 94)
            lblStep1.Font = New Font("Segoe UI", 11)
            lblStep1.ForeColor = Color.FromArgb(149, 165, 166)
        End If

        If currentStep >= 2 Then
            pnlStep2Indicator.BackColor = Color.FromArgb(255, 128, 0)
            lblStep2.Font = New Font("Segoe UI Semibold", 11, FontStyle.Bold)
            lblStep2.ForeColor = Color.White
        Else
            pnlStep2Indicator.BackColor = Color.FromArgb(52, 73, 94)
            lblStep2.Font = New Font("Segoe UI", 11)
            lblStep2.ForeColor = Color.FromArgb(149, 165, 166)
        End If

        If currentStep >= 3 Then
            pnlStep3Indicator.BackColor = Color.FromArgb(255, 128, 0)
            lblStep3.Font = New Font("Segoe UI Semibold", 11, FontStyle.Bold)
            lblStep3.ForeColor = Color.White
        Else
            pnlStep3Indicator.BackColor = Color.FromArgb(52, 73, 94)
            lblStep3.Font = New Font("Segoe UI", 11)
            lblStep3.ForeColor = Color.FromArgb(149, 165, 166)
        End If
    End Sub

    ' Dialog personalizzata per selezione cartelle di rete (usa API native di Windows)
    Private Function ShowAdvancedFolderDialog(initialPath As String, title As String) As String
        ' Shows the native shell folder browser owned by this form. It returns the chosen
        ' file-system path, or Nothing when the user cancels or the item has no file-system path.
        ' The standard FolderBrowserDialog is used only when the native call throws, not when the
        ' user cancels.
        Try
            Dim bi As New BROWSEINFO()
            bi.hwndOwner = Me.Handle
            bi.lpszTitle = title
            bi.ulFlags = BIF_RETURNONLYFSDIRS Or BIF_USENEWUI Or BIF_SHAREABLE
            ' 260 characters is the Windows MAX_PATH limit that SHGetPathFromIDList writes into.
            bi.pszDisplayName = New StringBuilder(260)
            bi.pidlRoot = IntPtr.Zero

            Dim pidl As IntPtr = SHBrowseForFolder(bi)
            ' SHBrowseForFolder returns a null item list when the dialog is cancelled.
            If pidl <> IntPtr.Zero Then
                Dim pathBuilder As New StringBuilder(260)
                If SHGetPathFromIDList(pidl, pathBuilder) Then
                    ' The shell allocates the item list, so it is released with CoTaskMemFree on
                    ' both the success and the failure branch.
                    CoTaskMemFree(pidl)
                    Dim selectedPath As String = pathBuilder.ToString()
                    WriteToLog($"Percorso selezionato dal dialog: {selectedPath}")
                    Return selectedPath
                Else
                    CoTaskMemFree(pidl)
                End If
            End If
        Catch ex As Exception
            WriteToLog($"Errore nel dialog API nativo per cartelle di rete: {ex.Message}")

            ' Fallback al FolderBrowserDialog standard
            Try
                Using fbd As New FolderBrowserDialog()
                    fbd.Description = title
                    fbd.RootFolder = Environment.SpecialFolder.MyComputer
                    fbd.ShowNewFolderButton = True
                    If fbd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        Return fbd.SelectedPath
                    End If
                End Using
            Catch
                ' Ultimo fallback
            End Try
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' The picker opens at the current text box path. An empty or Nothing result, as on cancel,
    ''' leaves the path unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Utilizza la dialog personalizzata
        Dim selectedPath As String = AdvancedFolderPicker.ShowDialog(
            "Seleziona la cartella di installazione (unità locali o rete)",
            txtInstallPath.Text,
            IntPtr.Zero
        )

        If Not String.IsNullOrEmpty(selectedPath) Then
            txtInstallPath.Text = selectedPath
            installPath = selectedPath
        End If
    End Sub

    Private Sub txtInstallPath_TextChanged(sender As Object, e As EventArgs) Handles txtInstallPath.TextChanged
        ' Trimming keeps stray spaces typed around the path out of installPath, which later feeds
        ' Directory.Exists and Path.Combine.
        installPath = txtInstallPath.Text.Trim()
    End Sub

    ''' <summary>
    ''' An empty path does nothing. An existing folder is checked for a working installation, and a
    ''' missing folder is treated as a first installation. Any exception is shown in a message box.
    ''' </summary>
    Private Sub VerifyInstallationPath()

        ' Verifica che sia specificato un percorso
        If String.IsNullOrEmpty(installPath) Then
            Return
        End If

        Try
            If Directory.Exists(installPath) Then
                ' Il percorso esiste, verifichiamo se contiene l'installazione
                VerifyExistingInstallation()
            Else
                ' Il percorso è corretto ma non esiste ancora, è la prima installazione
                SetFirstInstallation()
            End If
        Catch ex As Exception
            MessageBox.Show($"Errore durante la verifica del percorso: {ex.Message}",
                              "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub VerifyExistingInstallation()
        ' Cerca il file Db.ini nel percorso specificato
        Dim dbIniPath As String = Path.Combine(installPath, "Db.ini")
        ' The whole of Db.ini, trimmed, is used as the connection string.
        If File.Exists(dbIniPath) Then
            ' Il file Db.ini esiste, leggi la stringa di connessione
            Try
                Dim connectionString As String = File.ReadAllText(dbIniPath).Trim()
                ' If no Data Source entry is found, the empty string is not recognised as local,
                ' so the network branch is taken.
                Dim dataSource As String = ExtractDataSource(connectionString)
                If IsLocalInstance(dataSource) Then
                    HandleLocalInstance(dataSource, connectionString)
                Else
                    HandleNetworkInstance(dataSource, connectionString)
                End If
            Catch ex As Exception
                ' Errore nella lettura di Db.ini
                WriteToLog($"Errore durante la lettura di Db.ini: {ex.Message}")
            End Try
        Else
            ' Il file Db.ini non esiste - caso di mancanza file o installazione incompleta
            WriteToLog($"Il percorso {installPath} esiste ma non contiene Db.ini. Installazione incompleta rilevata.")
        End If
    End Sub

    Private Sub HandleLocalInstance(dataSource As String, connectionString As String)
        Try
            ' The instance name is the part after the backslash, for example ".\SQLEXPRESS" gives
            ' "SQLEXPRESS" and therefore the service "MSSQL$SQLEXPRESS"; a name without one is the
            ' default instance, the service "MSSQLSERVER".
            Dim serviceName As String = If(dataSource.Contains("\"), $"MSSQL${dataSource.Split("\"c)(1)}", "MSSQLSERVER")
            Using sc As New System.ServiceProcess.ServiceController(serviceName)
                ' A service that is not running is started and given 30 seconds. A timeout throws
                ' inside the inner Try and is logged, so the connection test runs only when the
                ' service is confirmed running.
                If sc.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                    Try
                        sc.Start()
                        sc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(30))
                        If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                            TestConnection(connectionString)
                        Else
                            WriteToLog($"Impossibile avviare il servizio SQL Server '{serviceName}'. Verifica installazione.")
                        End If
                    Catch ex As Exception
                        WriteToLog($"Errore durante l'avvio del servizio SQL Server: {ex.Message}")
                    End Try
                Else
                    TestConnection(connectionString)
                End If
            End Using
        Catch ex As Exception
            WriteToLog($"Errore durante la gestione dell'istanza locale: {ex.Message}")
        End Try
    End Sub

    Private Sub HandleNetworkInstance(dataSource As String, connectionString As String)
        Try
            ' For "SERVER01\SQLEXPRESS" the host pinged is "SERVER01". Only a successful echo
            ' reply within 3000 ms leads to the connection test; any other status is logged.
            Dim serverName As String = If(dataSource.Contains("\"), dataSource.Split("\"c)(0), dataSource)
            Using ping As New NetworkInformation.Ping()
                Dim reply As PingReply = ping.Send(serverName, 3000)
                If reply.Status = IPStatus.Success Then
                    TestConnection(connectionString)
                Else
                    WriteToLog($"Il server '{serverName}' non è raggiungibile. Verifica servizio SQL Server.")
                End If
            End Using
        Catch ex As Exception
            WriteToLog($"Errore durante la gestione dell'istanza di rete: {ex.Message}")
        End Try
    End Sub

    Private Sub TestConnection(connectionString As String)
        ' Prova a connettersi al database
        Try
            ' Success moves the wizard to step 2. Failure is only logged and leaves currentStep
            ' unchanged.
            Using conn As New SqlConnection(connectionString)
                conn.Open()
                WriteToLog("Connessione al database riuscita! Installazione esistente funzionante.")
                ' Se la connessione ha successo, significa che l'installazione esiste ed è valida
                ' Portiamo il wizard allo step 2 (già installato)
                currentStep = 2
                UpdateStepIndicators()
            End Using
        Catch ex As Exception
            WriteToLog($"Connessione al database fallita: {ex.Message}")
            ' Se la connessione fallisce, potrebbe essere un'installazione corrotta
            ' Ma comunque segnala che l'installazione in qualche modo esiste
        End Try
    End Sub

    ''' <summary>
    ''' Resets the wizard to step 1 and tells the user that a full installation will run.
    ''' </summary>
    Private Sub SetFirstInstallation()
        ' Imposta lo stato per la prima installazione
        currentStep = 1
        UpdateStepIndicators()
        lblInfoText.Text = "Prima installazione rilevata. Il sistema procederà con l'installazione completa di TalreDor."
        WriteToLog("Prima installazione rilevata. Procedura di installazione completa avviata.")
    End Sub

    ''' <summary>
    ''' Splits on semicolons and returns the value of the first part whose key is Data Source,
    ''' ignoring case and surrounding spaces. For example, "Data Source=.\SQLEXPRESS;Initial
    ''' Catalog=X" gives ".\SQLEXPRESS". A string with no such key, such as one using Server=, gives
    ''' "".
    ''' </summary>
    Private Function ExtractDataSource(connectionString As String) As String
        ' Estrae l'indirizzo del server dalla stringa di connessione
        Dim parts() As String = connectionString.Split(";"c)
        For Each part In parts
            If part.Trim().StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                Return part.Trim().Substring("Data Source=".Length).Trim()
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' A value counts as local when it starts with "." or "(local)", as in ".\SQLEXPRESS", or when
    ''' it is exactly localhost or this machine's name, ignoring case. An instance name after those
    ''' last two does not match.
    ''' </summary>
    Private Function IsLocalInstance(dataSource As String) As Boolean
        ' Verifica se è un'istanza locale
        Return dataSource.StartsWith(".") OrElse
               dataSource.StartsWith("(local)") OrElse
               dataSource.Equals("localhost", StringComparison.OrdinalIgnoreCase) OrElse
               dataSource.Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Ignores the click while an installation is running or when installPath is empty. Otherwise
    ''' it fires the start tracking and then begins the installation.
    ''' </summary>
    Private Sub btnInstall_Click(sender As Object, e As EventArgs) Handles btnInstall.Click
        If isInstalling Then
            ' Evita clic multipli durante l'installazione
            Return
        End If

        If String.IsNullOrEmpty(installPath) Then
            WriteToLog("Errore: Percorso di installazione non valido.")
            Return
        End If

        TrackInstallStartAsync()

        ' Avvia l'installazione
        StartInstallation()
    End Sub

    ''' <summary>
    ''' The order matters. The busy flag and step come first so new clicks are rejected. The panels
    ''' are then swapped and the animation started. After that the messages are prepared and the
    ''' progress timer started. The BackgroundWorker comes last. Its DoWork handler runs off the UI
    ''' thread, and RunWorkerCompleted runs back on the UI thread because the worker is created
    ''' there.
    ''' </summary>
    Private Sub StartInstallation()
        isInstalling = True
        currentStep = 2
        UpdateStepIndicators()

        ' Mostra il panel di progresso
        pnlContent.Visible = False
        pnlProgress.Visible = True
        TimerAnimation.Start()

        ' Prepara i messaggi rotanti
        PrepareRotatingMessages()
        ' Without this call, the progress text would stay empty until the timer's first tick,
        ' seven seconds later.
        ShowNextRotatingMessage() ' Mostra il primo messaggio immediatamente
        TimerProgress.Interval = 7000 ' 7 secondi per cambiare testo in loop
        TimerProgress.Start()
        ' Avvio il thread di installazione
        Dim installerThread As New BackgroundWorker()
        AddHandler installerThread.DoWork, AddressOf InstallTalreDorBackground
        AddHandler installerThread.RunWorkerCompleted, AddressOf InstallTalreDorCompleted
        installerThread.RunWorkerAsync()
    End Sub

End Class
