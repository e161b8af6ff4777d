Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

''' <summary>
''' Parte principale di FrmNewInstaller: la disposizione dei controlli dichiarati in frmNewInstaller.vb
''' e i passi dell'installazione che InstallTalreDorBackground esegue in ordine.
''' </summary>
Partial Public Class FrmNewInstaller
    Inherits System.Windows.Forms.Form

    Private Enum SqlInstanceState
        NotInstalled
        InstalledButCannotConnect
        InstalledAndConnectable
    End Enum

    ' Codici di tracciatura dell'installazione: apertura, tasto Esegui (7, TrackInstallStartAsync), fine.
    Private Enum E_Prog
        ''' <summary>
        ''' The load handler sends this value, converted to its integer 6, as the program code in
        ''' its tracking call.
        ''' </summary>
        Installer = 6
    End Enum

    Private Enum LogTrackType
        EndSetup = 8
    End Enum

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order so the structure can be passed to the
    ''' native folder browser, and CharSet.Auto marshals the strings in the platform's default
    ''' character set.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Private Structure BROWSEINFO
        Public hwndOwner As IntPtr
        Public pidlRoot As IntPtr
        ''' <summary>
        ''' ShowAdvancedFolderDialog gives this a 260-character buffer, and the native dialog writes
        ''' the chosen item's display name into it.
        ''' </summary>
        Public pszDisplayName As StringBuilder
        Public lpszTitle As String
        Public ulFlags As UInteger
        Public lpfn As IntPtr
        Public lParam As IntPtr
        Public iImage As Integer
    End Structure

    ''' <summary>Scelta della cartella di installazione, locale o di rete. Annullata dà "".</summary>
    Private NotInheritable Class AdvancedFolderPicker
        ''' <summary>
        ''' The dialog opens on initialPath, and any result other than OK returns "", which
        ''' btnBrowse_Click treats as keeping the current path.
        ''' </summary>
        Public Shared Function ShowDialog(description As String, initialPath As String, owner As IntPtr) As String
            Using fbd As New FolderBrowserDialog()
                fbd.Description = description
                fbd.SelectedPath = initialPath
                fbd.ShowNewFolderButton = True
                ' Returning inside the Using block still disposes the dialog.
                If fbd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Return fbd.SelectedPath
            End Using
            Return ""
        End Function
    End Class

    ''' <summary>
    ''' The components container owns the two timers created in InitializeComponent, so disposing it
    ''' also disposes them.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim bianco As Color = Color.White
        Dim blu As Color = Color.FromArgb(44, 62, 80)

        pnlSidebar = New Panel With {.Dock = DockStyle.Left, .Width = 220, .BackColor = blu}
        picLogo = New PictureBox With {.Location = New Point(20, 20), .Size = New Size(180, 80), .SizeMode = PictureBoxSizeMode.Zoom}
        lblBrandName = New Label With {.Text = "TalreDor", .Location = New Point(20, 110), .AutoSize = True, .ForeColor = bianco, .Font = New Font("Segoe UI", 18, FontStyle.Bold)}
        lblVersion = New Label With {.Text = "Installazione", .Location = New Point(22, 150), .AutoSize = True, .ForeColor = bianco}
        pnlSteps = New Panel With {.Location = New Point(0, 200), .Size = New Size(220, 160)}
        pnlStep1Indicator = New Panel With {.Location = New Point(20, 10), .Size = New Size(6, 30)}
        pnlStep2Indicator = New Panel With {.Location = New Point(20, 60), .Size = New Size(6, 30)}
        pnlStep3Indicator = New Panel With {.Location = New Point(20, 110), .Size = New Size(6, 30)}
        lblStep1 = New Label With {.Text = "1. Cartella", .Location = New Point(35, 13), .AutoSize = True}
        lblStep2 = New Label With {.Text = "2. Installazione", .Location = New Point(35, 63), .AutoSize = True}
        lblStep3 = New Label With {.Text = "3. Completata", .Location = New Point(35, 113), .AutoSize = True}
        pnlSteps.Controls.AddRange({pnlStep1Indicator, pnlStep2Indicator, pnlStep3Indicator, lblStep1, lblStep2, lblStep3})
        pnlSidebar.Controls.AddRange({picLogo, lblBrandName, lblVersion, pnlSteps})

        pnlMain = New Panel With {.Dock = DockStyle.Fill}
        pnlHeader = New Panel With {.Dock = DockStyle.Top, .Height = 80}
        lblTitle = New Label With {.Text = "Installazione di TalreDor", .Location = New Point(20, 12), .AutoSize = True, .Font = New Font("Segoe UI", 16, FontStyle.Bold)}
        lblSubtitle = New Label With {.Text = "Software gestionale per contabilità, fatturazione e magazzino.", .Location = New Point(22, 48), .AutoSize = True}
        pnlHeader.Controls.AddRange({lblTitle, lblSubtitle})

        pnlContent = New Panel With {.Location = New Point(20, 90), .Size = New Size(640, 250)}
        grpInstallazione = New GroupBox With {.Text = "Cartella degli archivi", .Location = New Point(0, 0), .Size = New Size(640, 90)}
        lblPathLabel = New Label With {.Text = "Percorso:", .Location = New Point(15, 22), .AutoSize = True}
        pnlPathContainer = New Panel With {.Location = New Point(15, 45), .Size = New Size(610, 32)}
        txtInstallPath = New TextBox With {.Location = New Point(0, 3), .Width = 510}
        btnBrowse = New Button With {.Text = "Sfoglia...", .Location = New Point(520, 0), .Size = New Size(90, 28)}
        pnlPathContainer.Controls.AddRange({txtInstallPath, btnBrowse})
        grpInstallazione.Controls.AddRange({lblPathLabel, pnlPathContainer})
        grpOpzioni = New GroupBox With {.Text = "Opzioni", .Location = New Point(0, 100), .Size = New Size(640, 60)}
        chkVisualizzaSQL = New CheckBox With {.Text = "Visualizza le impostazioni di SQL Server", .Location = New Point(15, 25), .AutoSize = True}
        grpOpzioni.Controls.Add(chkVisualizzaSQL)
        pnlInfo = New Panel With {.Location = New Point(0, 170), .Size = New Size(640, 70)}
        lblInfoIcon = New Label With {.Text = "i", .Location = New Point(10, 10), .AutoSize = True, .Font = New Font("Segoe UI", 14, FontStyle.Bold)}
        lblInfoText = New Label With {.Text = "Verranno installati il motore SQL Server e gli archivi di esempio (DittaEsempio e MPU).", .Location = New Point(40, 12), .Size = New Size(590, 50)}
        pnlInfo.Controls.AddRange({lblInfoIcon, lblInfoText})
        pnlContent.Controls.AddRange({grpInstallazione, grpOpzioni, pnlInfo})

        pnlProgress = New Panel With {.Location = New Point(20, 90), .Size = New Size(640, 250), .Visible = False}
        lblProgressTitle = New Label With {.Text = "Installazione in corso...", .Location = New Point(0, 0), .AutoSize = True, .Font = New Font("Segoe UI", 12, FontStyle.Bold)}
        progressBar = New ProgressBar With {.Location = New Point(0, 40), .Size = New Size(640, 25), .Maximum = 100}
        lblProgressStatus = New Label With {.Location = New Point(0, 80), .Size = New Size(640, 40)}
        lblProgressPercent = New Label With {.Text = "0%", .Location = New Point(0, 130), .AutoSize = True, .Font = New Font("Segoe UI", 20, FontStyle.Bold)}
        pnlProgress.Controls.AddRange({lblProgressTitle, progressBar, lblProgressStatus, lblProgressPercent})

        btnInstall = New Button With {.Text = "Installa", .Location = New Point(440, 350), .Size = New Size(110, 32)}
        btnCancel = New Button With {.Text = "Annulla", .Location = New Point(560, 350), .Size = New Size(100, 32)}

        pnlFooter = New Panel With {.Dock = DockStyle.Bottom, .Height = 60}
        lblCompany = New Label With {.Text = "TalreDor", .Location = New Point(20, 8), .AutoSize = True}
        lblContact = New Label With {.Text = "Assistenza: 011 555 0100", .Location = New Point(20, 32), .AutoSize = True}
        lnkSupport = New LinkLabel With {.Text = "Supporto", .Location = New Point(250, 8), .AutoSize = True}
        lnkManual = New LinkLabel With {.Text = "Manuale", .Location = New Point(330, 8), .AutoSize = True}
        lnkWebsite = New LinkLabel With {.Text = "Sito web", .Location = New Point(410, 8), .AutoSize = True}
        LabelAcquista = New LinkLabel With {.Text = "Acquista", .Location = New Point(490, 8), .AutoSize = True}
        LbAssistenza = New LinkLabel With {.Text = "Richiedi assistenza", .Location = New Point(250, 32), .AutoSize = True}
        pnlFooter.Controls.AddRange({lblCompany, lblContact, lnkSupport, lnkManual, lnkWebsite, LabelAcquista, LbAssistenza})

        pnlMain.Controls.AddRange({pnlContent, pnlProgress, btnInstall, btnCancel, pnlFooter, pnlHeader})

        TimerProgress = New Timer(components)
        TimerAnimation = New Timer(components)

        Text = "Installazione TalreDor"
        ClientSize = New Size(900, 520)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(pnlMain)
        Controls.Add(pnlSidebar)
    End Sub

    ''' <summary>
    ''' The same sender and event arguments are passed through unchanged.
    ''' </summary>
    Private Sub LbAssistenza_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LbAssistenza.LinkClicked
        ' La richiesta di assistenza è la stessa email del link Supporto.
        lnkSupport_LinkClicked(sender, e)
    End Sub

    ''' <summary>
    ''' Estrae in SqlUnzip il pacchetto di SQL Server Express che viaggia accanto all'eseguibile.
    ''' Senza pacchetto non estrae nulla: InstallSqlServer cerca allora un server già attivo.
    ''' </summary>
    Private Sub UnzipSqlServer()
        ' The package is looked for next to the executable, not in installPath.
        Dim zipPath As String = Path.Combine(Application.StartupPath, "SqlServerExpress.zip")
        If Not File.Exists(zipPath) Then
            WriteToLog("Pacchetto SQL Server non trovato: " & zipPath)
            Return
        End If
        Dim dest As String = Path.Combine(Application.StartupPath, "SqlUnzip")
        ' A leftover SqlUnzip folder is removed first, because ExtractToDirectory throws when a
        ' target file already exists, so a second run would otherwise fail.
        If Directory.Exists(dest) Then Directory.Delete(dest, True)
        ZipFile.ExtractToDirectory(zipPath, dest)
        WriteToLog("Setup SQL Server estratto in " & dest)
    End Sub

    ''' <summary>
    ''' Installa l'istanza DefaultInstanceName con SqlServerInstallConfig.ini. Un server che risponde già
    ''' all'istanza (per esempio il sostituto di SQL Server di questa macchina) non si installa.
    ''' </summary>
    Private Sub InstallSqlServer()
        ' This check comes first, so a reachable instance skips the setup lookup, the config check
        ' and the setup run entirely.
        If TryConnectToInstance(DefaultInstanceName) Then
            WriteToLog($"Istanza SQL '{DefaultInstanceName}' già raggiungibile: nessuna installazione.")
            Return
        End If

        Dim setupPath As String = EnsureSqlSetupAvailable()
        ' A missing setup file throws here, before the config file is validated or any process
        ' starts.
        If Not File.Exists(setupPath) Then Throw New FileNotFoundException("SETUP.EXE non trovato per l'installazione", setupPath)
        Dim configPath As String = Path.Combine(Application.StartupPath, "SqlServerInstallConfig.ini")
        ValidateAndFixConfigFile(configPath)
        CheckPrerequisites()

        ' The config path is quoted so a path with spaces stays one argument; UseShellExecute
        ' False with CreateNoWindow keeps the console hidden.
        Dim psi As New ProcessStartInfo(setupPath, $"/ConfigurationFile=""{configPath}"" /HIDECONSOLE") With {
            .WorkingDirectory = Path.GetDirectoryName(setupPath),
            .UseShellExecute = False,
            .CreateNoWindow = True
        }
        WriteToLog("=== AVVIO INSTALLAZIONE SQL SERVER === " & psi.Arguments)
        Using p As Process = Process.Start(psi)
            ' The id is added under a lock because installingProcessIds is a form field, while
            ' this step runs on the background worker thread.
            SyncLock installingProcessIds
                installingProcessIds.Add(p.Id)
            End SyncLock
            ' WaitForExit has no timeout, so the worker thread blocks until setup finishes.
            p.WaitForExit()
            WriteToLog($"Installazione SQL Server terminata. Exit code: {p.ExitCode}")
            ' 3010: installazione riuscita, il riavvio è richiesto.
            If p.ExitCode <> 0 AndAlso p.ExitCode <> 3010 Then
                ' The setup logs are inspected before the exception propagates to the caller.
                CheckSqlServerLogs()
                Throw New Exception($"Installazione SQL Server non riuscita (exit code {p.ExitCode})")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Crea la cartella degli archivi con DittaEsempio.DIT e TalreDor e scrive Db.ini: la stringa di
    ''' connessione (login SQL sa) all'istanza e con la password di SqlServerInstallConfig.ini.
    ''' </summary>
    Private Sub ConfigureArchivesFromIni()
        ' If the ini lacks these keys, the default instance name and an empty password are used.
        Dim instanceName As String = DefaultInstanceName
        Dim saPwd As String = ""
        For Each riga As String In File.ReadAllLines(Path.Combine(Application.StartupPath, "SqlServerInstallConfig.ini"))
            ' The limit of 2 keeps any '=' inside the value: SAPWD="a=b" gives key SAPWD and,
            ' after trimming quotes, a=b. Lines without '=', such as section headers, are skipped,
            ' and a repeated key keeps its last value.
            Dim kv() As String = riga.Split({"="c}, 2)
            If kv.Length < 2 Then Continue For
            Select Case kv(0).Trim().ToUpperInvariant()
                Case "INSTANCENAME" : instanceName = kv(1).Trim().Trim(""""c)
                Case "SAPWD" : saPwd = kv(1).Trim().Trim(""""c)
            End Select
        Next

        ' CreateDirectory does nothing when the folder already exists, so a rerun does not fail
        ' here.
        Directory.CreateDirectory(Path.Combine(installPath, "DittaEsempio.DIT"))
        Directory.CreateDirectory(Path.Combine(installPath, "TalreDor"))
        ' For example, instance SQLEXPRESS and password x give "Data
        ' Source=.\SQLEXPRESS;Integrated Security=False;User Id=sa;Password=x". No catalog is set
        ' here; TestSqlServerConnection appends one per database.
        Dim connStr As String = $"Data Source=.\{instanceName};Integrated Security=False;User Id=sa;Password={saPwd}"
        File.WriteAllText(Path.Combine(installPath, "Db.ini"), connStr)
        WriteToLog("Db.ini scritto in " & installPath & ": " & MaskConnectionString(connStr))
    End Sub

    ''' <summary>
    ''' Copia Backup.bak e BackupMPU.bak, forniti accanto all'eseguibile, negli archivi (dove li cerca
    ''' anche il ripristino di SelezioneDitta) e ne ripristina DittaEsempio.DIT e MPU.
    ''' </summary>
    Private Sub RestoreBothDatabases()
        ' Db.ini is read from installPath, so ConfigureArchivesFromIni must have run before this.
        Dim sqlConn As String = File.ReadAllText(Path.Combine(installPath, "Db.ini")).Trim()
        Dim dirDitta As String = Path.Combine(installPath, "DittaEsempio.DIT")
        Dim dirMpu As String = Path.Combine(installPath, "TalreDor")

        ' Overwrite is True so a rerun replaces earlier copies, and a missing backup next to the
        ' executable throws before any restore starts.
        File.Copy(Path.Combine(Application.StartupPath, "Backup.bak"), Path.Combine(dirDitta, "Backup.bak"), True)
        File.Copy(Path.Combine(Application.StartupPath, "BackupMPU.bak"), Path.Combine(dirMpu, "BackupMPU.bak"), True)
        Dim intestazione As String = Path.Combine(Application.StartupPath, "IntestazioneDocumenti.jpg")
        ' The header image is optional and is copied only when present.
        If File.Exists(intestazione) Then File.Copy(intestazione, Path.Combine(dirDitta, "IntestazioneDocumenti.jpg"), True)

        ' Each backup is restored from its copy inside the archive folder, with the database name
        ' and the data and log file names given here.
        RestoreFromBak(sqlConn, Path.Combine(dirDitta, "Backup.bak"), dirDitta, "DittaEsempio.DIT", "JalroRen.mdf", "JalroRen.ldf")
        RestoreFromBak(sqlConn, Path.Combine(dirMpu, "BackupMPU.bak"), dirMpu, "MPU", "MPU.mdf", "MPU.ldf")
    End Sub

    ''' <summary>Apre DittaEsempio.DIT e MPU con la stringa di Db.ini; un errore ferma l'installazione.</summary>
    Private Sub TestSqlServerConnection()
        Dim sqlConn As String = File.ReadAllText(Path.Combine(installPath, "Db.ini")).Trim()
        ' Each database gets its own Initial Catalog, for example "...;Password=x;Initial
        ' Catalog=MPU". The first Open that fails throws, so the second database is not tried.
        For Each nomeDb As String In {"DittaEsempio.DIT", "MPU"}
            Using c As New SqlConnection(sqlConn & ";Initial Catalog=" & nomeDb)
                c.Open()
            End Using
            WriteToLog($"Connessione a {nomeDb} riuscita.")
        Next
    End Sub

    ''' <summary>
    ''' Collegamento TalreDor sul desktop (un collegamento internet al file, senza COM). Un errore qui
    ''' non ferma l'installazione.
    ''' </summary>
    Private Sub CreateShortcuts()
        ' The whole body is inside the Try, so any error is only logged and the caller carries on.
        Try
            Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            If Not Directory.Exists(desktop) Then
                WriteToLog("Cartella desktop non trovata: nessun collegamento.")
                Return
            End If
            Dim exe As String = Path.Combine(Application.StartupPath, "TalreDor.exe")
            File.WriteAllText(Path.Combine(desktop, "TalreDor.url"),
                              "[InternetShortcut]" & vbCrLf & "URL=file:///" & exe.Replace("\", "/") & vbCrLf & "IconFile=" & exe & vbCrLf & "IconIndex=0" & vbCrLf)
            WriteToLog("Collegamento creato sul desktop: " & exe)
        Catch ex As Exception
            WriteToLog("Creazione collegamento non riuscita: " & ex.Message)
        End Try
    End Sub

End Class
