Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO

''' <summary>
''' Manages company databases on the SQL server reached through Dbcloud.ini: it lists them, backs
''' them up to a fixed server folder, lists, restores, deletes and downloads the .bak files there,
''' and uploads local ones; file work runs on the server through xp_cmdshell, OPENROWSET and Ole
''' Automation.
''' </summary>
Public Class CopiaRipristinaFrmNew
    Dim dlgFolder As New FolderBrowserDialog
    ''' <summary>
    ''' The archive folder from Utility.Util.DirTxtLegge, read once in Load; only used to find
    ''' Dbcloud.ini.
    ''' </summary>
    Dim DirArchivi As String
    ''' <summary>
    ''' First line of Dbcloud.ini; every operation opens its own short-lived connection with it.
    ''' </summary>
    Dim StrConn As String
    ''' <summary>
    ''' A path on the SQL Server machine, since dir, BACKUP, del, OPENROWSET and SaveToFile all run
    ''' there. The trailing backslash matters: the dir query and the del command append a file name
    ''' directly after it.
    ''' </summary>
    Dim BackupFolder As String = "D:\TI2\Sql_backup\"
    Private _DittaSelezionata As String
    ''' <summary>
    ''' Rebuilt on each CaricaBackupDisponibili; the same objects go into ListBackup, so
    ''' SelectedItem can be cast back to BackupInfo.
    ''' </summary>
    Private BackupFilesList As New List(Of BackupInfo)
    ''' <summary>
    ''' One .bak file parsed from a line of dir output; ToString supplies the list box text.
    ''' </summary>
    Private Class BackupInfo
        Public FileName As String
        Public CreationDate As DateTime
        Public Size As Long

        Public Overrides Function ToString() As String
            Return $"{FileName} - {CreationDate:dd/MM/yyyy HH:mm} - {FormatFileSize(Size)}"
        End Function

        ''' <summary>
        ''' Picks the largest unit below 1024 of the next. VB's / is floating division, so 1,572,864
        ''' bytes is at least 1,048,576 and below 1,073,741,824, giving 1,572,864 / 1,048,576 = 1.5
        ''' MB, formatted with N1 in the current culture.
        ''' </summary>
        Private Function FormatFileSize(bytes As Long) As String
            If bytes < 1024 Then Return $"{bytes} B"
            If bytes < 1024 * 1024 Then Return $"{bytes / 1024:N1} KB"
            If bytes < 1024 * 1024 * 1024 Then Return $"{bytes / (1024 * 1024):N1} MB"
            Return $"{bytes / (1024 * 1024 * 1024):N1} GB"
        End Function
    End Class

    ''' <summary>
    ''' Set by the caller before Load; CaricaElencoDitte checks and scrolls to the entry that
    ''' matches it, ignoring case.
    ''' </summary>
    Public Property DittaSelezionata() As String
        Get
            Return _DittaSelezionata
        End Get
        Set(ByVal value As String)
            _DittaSelezionata = value
        End Set
    End Property


    ''' <summary>
    ''' False for null, empty, or any character in Path.GetInvalidFileNameChars, which includes path
    ''' separators and quotes, so an accepted name never carries a folder part.
    ''' </summary>
    Private Function IsNomeFileValido(nomeFile As String) As Boolean
        Return Not String.IsNullOrEmpty(nomeFile) AndAlso nomeFile.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function

    Private Function IsFileCompressed(filePath As String) As Boolean
        Dim infoFile As New FileInfo(filePath)
        ' Masks the Compressed bit alone, so other attributes set alongside it do not change the
        ' result.
        Return (infoFile.Attributes And FileAttributes.Compressed) = FileAttributes.Compressed
    End Function

    Private Sub CopiaRipristinaFrmNew_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A missing Dbcloud.ini throws out of Load, because the read is outside any Try.
        DirArchivi = Utility.Util.DirTxtLegge
        Using strmRead As New IO.StreamReader(IO.Path.Combine(DirArchivi, "Dbcloud.ini"))
            StrConn = strmRead.ReadLine()
        End Using

        ' Imposta la cartella di backup predefinita
        CartDestBackup.Text = BackupFolder
        ' Browse is hidden because the backup folder is fixed on the server.
        SfogliaBackup.Visible = False
        LblCartellaPredefinita.Text = "Cartella di backup predefinita sul server:"
        LblCartellaPredefinita.Visible = True

        ' The company list is loaded before the backups; both need StrConn from above.
        CaricaElencoDitte()
        CaricaBackupDisponibili()
    End Sub

    ''' <summary>
    ''' Fills the checked list with server databases whose names end in DIT, dropping ".DIT" for
    ''' display: "ROSSI.DIT" shows as "ROSSI". LIKE '%DIT' also matches names with no dot, which
    ''' appear unchanged.
    ''' </summary>
    Private Sub CaricaElencoDitte()
        ChkListaDitte.Items.Clear()
        ' Stays -1 when nothing matches DittaSelezionata; otherwise it holds the last matching
        ' index.
        Dim index As Integer = -1
        Using conn As New SqlConnection(StrConn)
            conn.Open()
            Using cmd As New SqlCommand("SELECT name FROM sys.databases WHERE name LIKE '%DIT' ORDER BY name", conn)
                Using dr As SqlDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim dbName As String = dr("name").ToString().Replace(".DIT", "")
                        Dim idx = ChkListaDitte.Items.Add(dbName)
                        If Not String.IsNullOrEmpty(DittaSelezionata) AndAlso String.Equals(dbName, DittaSelezionata, StringComparison.OrdinalIgnoreCase) Then
                            ChkListaDitte.SetItemChecked(idx, True)
                            index = idx
                        End If
                    End While
                End Using
            End Using
        End Using
        ' Selects the match and scrolls it to the top so the pre-checked company is visible.
        If index >= 0 Then
            ChkListaDitte.SelectedIndex = index
            ChkListaDitte.TopIndex = index
        End If
    End Sub

    ''' <summary>
    ''' Returns the checked names as displayed, without the .DIT suffix, in list order.
    ''' </summary>
    Private Function GetDitteSelezionate() As List(Of String)
        Dim selezionate As New List(Of String)
        For Each item In ChkListaDitte.CheckedItems
            selezionate.Add(item.ToString())
        Next
        Return selezionate
    End Function

    Private Sub BtnSelezionaTutte_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelezionaTutte.Click
        For i As Integer = 0 To ChkListaDitte.Items.Count - 1
            ChkListaDitte.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub BtnDeselezionaTutte_Click(sender As System.Object, e As System.EventArgs) Handles BtnDeselezionaTutte.Click
        For i As Integer = 0 To ChkListaDitte.Items.Count - 1
            ChkListaDitte.SetItemChecked(i, False)
        Next
    End Sub


    ''' <summary>
    ''' Both lists are cleared before the Try, so any failure leaves the list empty rather than
    ''' stale.
    ''' </summary>
    Private Sub CaricaBackupDisponibili()
        ListBackup.Items.Clear()
        BackupFilesList.Clear()

        Try
            Using conn As New SqlConnection(StrConn)
                conn.Open()

                ' Query per ottenere l'elenco dei file .bak con dettagli
                Dim sqlQuery As String = "EXEC xp_cmdshell 'dir """ & BackupFolder & "*.bak"" /T:C /-C';"

                ' xp_cmdshell returns each dir output line as one row. /T:C shows creation time,
                ' and /-C drops thousands separators so the size parses as a Long.
                Using cmd As New SqlCommand(sqlQuery, conn)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            ' La prima colonna contiene l'output del comando dir
                            If Not reader(0) Is DBNull.Value Then
                                ' Null rows from blank output lines are skipped; the .bak ending
                                ' and the 39-character minimum filter out headers, directory and
                                ' summary lines.
                                Dim outputLine As String = reader.GetString(0).Trim()
                                ' Verifica se la riga contiene un file .bak e ha dati validi
                                If outputLine.ToLower().EndsWith(".bak") AndAlso outputLine.Length >= 39 Then
                                    ' Estrai la data e l'ora (partendo dall'inizio)
                                    Dim dateStr As String = outputLine.Substring(0, 20).Trim()

                                    ' Riduci gli spazi multipli a uno solo
                                    dateStr = System.Text.RegularExpressions.Regex.Replace(dateStr, "\s+", " ")

                                    ' Dividi il resto della stringa tra dimensione e nome file
                                    Dim restParts As String() = outputLine.Substring(20).Trim().Split(New Char() {" "c}, 2)
                                    ' The first 20 characters hold date and time, e.g. "MM/dd/yyyy
                                    ' hh:mm PM", collapsed to single spaces. The rest splits at
                                    ' its first space into size and name, so a name containing
                                    ' spaces stays whole.
                                    If restParts.Length = 2 Then
                                        Dim dateTimePart As String = dateStr
                                        Dim sizeStr As String = restParts(0)
                                        Dim nomeFile As String = restParts(1)

                                        ' Parse date - prova diversi formati comuni di data
                                        Dim dataCreazione As DateTime
                                        ' TryParseExact tries each format in order with
                                        ' InvariantCulture, where tt means AM/PM; a line in any
                                        ' other layout is not parsed.
                                        Dim dataValida As Boolean = False

                                        ' Prova diversi formati
                                        Dim formati() As String = {"MM/dd/yyyy hh:mm tt", "M/d/yyyy h:mm tt",
                                                          "dd/MM/yyyy HH:mm", "d/M/yyyy H:mm",
                                                          "yyyy-MM-dd HH:mm"}

                                        ' Usa InvariantCulture per evitare problemi di localizzazione
                                        dataValida = DateTime.TryParseExact(dateTimePart,
                                                                         formati,
                                                                         System.Globalization.CultureInfo.InvariantCulture,
                                                                         System.Globalization.DateTimeStyles.None,
                                                                         dataCreazione)

                                        ' Parse size
                                        Dim fileSize As Long
                                        ' A line is kept only when date, size and name all check
                                        ' out; any other line is dropped silently, so an
                                        ' unexpected dir layout gives an empty list, not an error.
                                        If dataValida AndAlso Long.TryParse(sizeStr, fileSize) AndAlso IsNomeFileValido(nomeFile) Then
                                            Dim nuovoBackup As New BackupInfo With {
                                                .FileName = nomeFile,
                                                .CreationDate = dataCreazione,
                                                .Size = fileSize
                                            }
                                            BackupFilesList.Add(nuovoBackup)
                                        End If
                                    End If
                                End If
                            End If
                        End While
                    End Using
                End Using
            End Using

            ' Aggiungi tutti gli elementi alla listbox
            For Each elemento In BackupFilesList
                ' The BackupInfo object itself is added; the list box shows its ToString.
                ListBackup.Items.Add(elemento)
            Next
        Catch ex As Exception
            ' Covers connection failures and a disabled xp_cmdshell as well as parse errors.
            MessageBox.Show("Errore caricamento backup: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Backup_Click(sender As System.Object, e As System.EventArgs) Handles Backup.Click
        Try
            Dim ditteSelezionate As List(Of String) = GetDitteSelezionate()
            ' Needs at least one checked company; nothing runs on an empty selection.
            If ditteSelezionate.Count = 0 Then
                MessageBox.Show("Selezionare almeno una ditta da includere nel backup.", "Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' Backup selettivo sempre attivo
            BackupDitteSelezionate(ditteSelezionate)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One connection serves every database. The timestamp is taken once before the loop, so all
    ''' files in a run share one suffix: "ROSSI" becomes database "ROSSI.DIT" and file
    ''' "ROSSI.DIT__yyyyMMdd-HHmm.bak" in BackupFolder.
    ''' </summary>
    Private Sub BackupDitteSelezionate(ditte As List(Of String))
        Using conn As New SqlConnection(StrConn)
            conn.Open()
            Dim nowStr As String = DateTime.Now.ToString("yyyyMMdd-HHmm")
            For Each ditta In ditte
                ' List names lack the suffix, so ".DIT" is added back unless already present,
                ' ignoring case.
                Dim dbName As String = If(ditta.ToUpper().EndsWith(".DIT"), ditta, ditta & ".DIT")
                Label2.Text = "Backup in corso: " & dbName
                ' Refresh repaints the label now, because the loop holds the UI thread until every
                ' backup is done.
                Label2.Refresh()
                Dim baseName As String = String.Format("{0}__{1}.bak", dbName, nowStr)
                Dim bakPath As String = System.IO.Path.Combine(BackupFolder, baseName)
                ' INIT overwrites a file of the same name, as when the same company is saved twice
                ' in one minute. CommandTimeout 0 removes the time limit.
                Dim bakSQL As String = "BACKUP DATABASE @db TO DISK = @bak WITH INIT, STATS = 10;"
                Using cmd As New SqlCommand(bakSQL, conn)
                    cmd.Parameters.AddWithValue("@db", dbName)
                    cmd.Parameters.AddWithValue("@bak", bakPath)
                    cmd.CommandTimeout = 0
                    ' An error stops the loop: databases already saved keep their files, the
                    ' exception reaches Backup_Click's handler, and the label keeps its last text.
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Label2.Text = ""

        Dim messaggio As String
        If ditte.Count = 1 Then
            messaggio = "Backup della ditta '" & ditte(0) & "' completato."
        Else
            messaggio = "Backup di " & ditte.Count.ToString() & " ditte completato."
        End If

        MessageBox.Show(messaggio, "Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Reloads the list so the new files appear.
        CaricaBackupDisponibili()
    End Sub

    ''' <summary>
    ''' The name passed on is the file name minus ".bak", e.g. "ROSSI.DIT__yyyyMMdd-HHmm";
    ''' RipristinaDitta cuts it at "__".
    ''' </summary>
    Private Sub Restore2_Click(sender As System.Object, e As System.EventArgs) Handles Restore2.Click
        If ListBackup.SelectedItem Is Nothing Then
            MessageBox.Show("Seleziona un file .bak.", "Ripristino", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The cast holds because ListBackup contains only BackupInfo objects.
        Dim selectedFileName As String = DirectCast(ListBackup.SelectedItem, BackupInfo).FileName
        Dim dbName As String = Path.GetFileNameWithoutExtension(selectedFileName) ' Senza estensione
        If MessageBox.Show(String.Format("Sei sicuro di voler ripristinare '{0}'?", dbName) & vbCrLf &
                           "ATTENZIONE: Sovrascrive i dati!", "Conferma ripristino", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Try
                RipristinaDitta(dbName, Path.Combine(BackupFolder, selectedFileName))
                MessageBox.Show(String.Format("Ripristino completato per '{0}'.", dbName), "Ripristino", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Errore nel ripristino: " & ex.Message, "Ripristino", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Restores a .bak over a database in four steps on one connection: read the logical file names
    ''' from the backup, read the server's default data and log folders, delete files at the target
    ''' paths, then RESTORE with MOVE.
    ''' </summary>
    Private Sub RipristinaDitta(dbName As String, bakPath As String)
        Using conn As New SqlConnection(StrConn)
            conn.Open()
            ' Splits at "__", so "ROSSI.DIT__yyyyMMdd-HHmm" restores into "ROSSI.DIT"; a name
            ' without "__", such as an imported file named differently, is used whole as the
            ' database name.
            If dbName.Contains("__") Then dbName = dbName.Split(New String() {"__"}, StringSplitOptions.None)(0)

            ' Leggi i nomi logici dal file bak e calcola i percorsi
            Dim logicalData As String = Nothing
            Dim logicalLog As String = Nothing
            Using cmdFL As New SqlCommand("RESTORE FILELISTONLY FROM DISK = @bak", conn)
                cmdFL.Parameters.AddWithValue("@bak", bakPath)
                Using daFl As New SqlDataAdapter(cmdFL)
                    Dim dtFL As New DataTable()
                    daFl.Fill(dtFL)

                    ' An empty file list means the file is not a readable backup.
                    If dtFL.Rows.Count = 0 Then
                        Throw New Exception("Il file di backup non contiene informazioni valide.")
                    Else
                        ' Type D is a data file and L a log file; only the first of each is moved,
                        ' and First throws if either type is missing.
                        logicalData = dtFL.AsEnumerable().First(Function(r) r.Field(Of String)("Type") = "D").Field(Of String)("LogicalName")
                        logicalLog = dtFL.AsEnumerable().First(Function(r) r.Field(Of String)("Type") = "L").Field(Of String)("LogicalName")
                    End If
                End Using
            End Using

            ' Individua i percorsi predefiniti SQL Server
            Dim dataDir As String
            Dim logDir As String
            ' SERVERPROPERTY gives the instance's default folders; if either comes back NULL,
            ' GetString throws and the restore stops here.
            Using cmdSp As New SqlCommand("SELECT CAST(SERVERPROPERTY('InstanceDefaultDataPath') AS nvarchar(4000)), CAST(SERVERPROPERTY('InstanceDefaultLogPath') AS nvarchar(4000))", conn)
                Using rdSp As SqlDataReader = cmdSp.ExecuteReader()
                    If rdSp.Read() Then
                        dataDir = rdSp.GetString(0)
                        logDir = rdSp.GetString(1)
                    Else
                        Throw New Exception("Impossibile recuperare i percorsi predefiniti dei file dati e log.")
                    End If
                End Using
            End Using

            ' Imposta i percorsi delle copie dei file
            Dim newData As String = Path.Combine(dataDir, $"{dbName}.mdf")
            ' For "ROSSI.DIT" the files become "<data folder>\ROSSI.DIT.mdf" and "<log
            ' folder>\ROSSI.DIT_log.ldf".
            Dim newLog As String = Path.Combine(logDir, $"{dbName}_log.ldf")

            ' Elimina eventuali file preesistenti
            Using cmdDel As New SqlCommand("EXEC xp_cmdshell @cmd, no_output;", conn)
                ' Runs on the server: each "if exist" deletes its own file, and "&" runs both
                ' parts whatever the first one does. no_output discards the command's text.
                cmdDel.Parameters.AddWithValue("@cmd", String.Format("(if exist ""{0}"" del ""{0}"") & (if exist ""{1}"" del ""{1}"")", newData, newLog))
                cmdDel.ExecuteNonQuery()
            End Using

            ' Comando di ripristino: RESTORE con REPLACE e stats per feedback
            Dim sql As String = "
IF EXISTS (SELECT 1 FROM sys.databases WHERE name = @db)
BEGIN
    DECLARE @single nvarchar(max) = N'ALTER DATABASE ' + QUOTENAME(@db) + N' SET SINGLE_USER WITH ROLLBACK IMMEDIATE;';
    EXEC (@single);
END;

RESTORE DATABASE @db
    FROM DISK = @bak
    WITH REPLACE,
         MOVE @logicalData TO @newData,
         MOVE @logicalLog TO @newLog,
         STATS = 5;

DECLARE @multi nvarchar(max) = N'ALTER DATABASE ' + QUOTENAME(@db) + N' SET MULTI_USER;';
EXEC (@multi);"

            ' If the database exists, SINGLE_USER WITH ROLLBACK IMMEDIATE disconnects other
            ' sessions so RESTORE can get exclusive use. ALTER DATABASE takes no variable name, so
            ' it is built with QUOTENAME and EXEC, while RESTORE accepts @db directly. MULTI_USER
            ' reopens it afterwards.
            Using cmd As New SqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@db", dbName)
                cmd.Parameters.AddWithValue("@bak", bakPath)
                cmd.Parameters.AddWithValue("@logicalData", logicalData)
                cmd.Parameters.AddWithValue("@newData", newData)
                cmd.Parameters.AddWithValue("@logicalLog", logicalLog)
                cmd.Parameters.AddWithValue("@newLog", newLog)
                ' No time limit, since a large restore can run long.
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Deletes through xp_cmdshell because the file sits on the server.
    ''' </summary>
    Private Sub BtnEliminaBackup_Click(sender As System.Object, e As System.EventArgs) Handles BtnEliminaBackup.Click
        ' Verifica se è stato selezionato un backup
        If ListBackup.SelectedItem Is Nothing Then
            MessageBox.Show("Seleziona un backup da eliminare.", "Elimina Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim selectedFileName As String = CType(ListBackup.SelectedItem, BackupInfo).FileName

        ' Checked again here because the name is pasted inside the del command.
        If Not IsNomeFileValido(selectedFileName) Then
            MessageBox.Show("Nome del file di backup non valido.", "Elimina Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Conferma l'eliminazione
        If MessageBox.Show(String.Format("Sei sicuro di voler eliminare il backup '{0}'?", selectedFileName) & vbCrLf &
                            "L'operazione è irreversibile.", "Conferma eliminazione", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Try
                Using conn As New SqlConnection(StrConn)
                    conn.Open()
                    Dim sqlCmd As String = "EXEC xp_cmdshell @cmd;"

                    Using cmd As New SqlCommand(sqlCmd, conn)
                        ' BackupFolder and the name are joined with no separator, which relies on
                        ' the folder's trailing backslash.
                        cmd.Parameters.AddWithValue("@cmd", String.Format("del ""{0}{1}""", BackupFolder, selectedFileName))
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                    End Using
                End Using

                MessageBox.Show(String.Format("Backup '{0}' eliminato correttamente.", selectedFileName), "Eliminazione completata", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CaricaBackupDisponibili() ' Ricarica l'elenco dei backup
            Catch ex As Exception
                MessageBox.Show("Errore durante l'eliminazione: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies a server-side .bak to a local file: OPENROWSET BULK SINGLE_BLOB returns the file as
    ''' one binary value, which is streamed to disk.
    ''' </summary>
    Private Sub BtnScaricaBackup_Click(sender As System.Object, e As System.EventArgs) Handles BtnScaricaBackup.Click
        ' Verifica se è stato selezionato un backup
        If ListBackup.SelectedItem Is Nothing Then
            MessageBox.Show("Seleziona un backup da scaricare.", "Scarica Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim selectedFileName As String = DirectCast(ListBackup.SelectedItem, BackupInfo).FileName

        ' Assicurati che il file abbia l'estensione .bak
        If Not selectedFileName.ToLower().EndsWith(".bak") Then
            selectedFileName = selectedFileName & ".bak"
        End If

        Dim sourceFolder As String = BackupFolder
        Dim filePath As String = Path.Combine(sourceFolder, selectedFileName)

        ' Crea un SaveFileDialog per permettere la scelta della posizione e del nome del file
        Dim dlgSalva As New SaveFileDialog()
        ' The dialog proposes the server file name and only .bak files.
        dlgSalva.Filter = "Backup SQL Server (*.bak)|*.bak"
        dlgSalva.FileName = selectedFileName

        If dlgSalva.ShowDialog() = DialogResult.OK Then
            Try
                Using conn As New SqlConnection(StrConn)
                    conn.Open()

                    ' Usa T-SQL per leggere il file direttamente come BLOB
                    Dim sqlCmd As String = $"SELECT * FROM OPENROWSET(BULK '{filePath.Replace("\", "\\").Replace("'", "''")}', SINGLE_BLOB) AS FileData"
                    ' OPENROWSET BULK takes the path only as a literal, not a parameter, so the
                    ' path is placed inside the quoted text with single quotes doubled.
                    Using cmd As New SqlCommand(sqlCmd, conn)
                        ' SequentialAccess lets GetBytes stream the blob in chunks instead of
                        ' loading it whole.
                        Using reader As SqlDataReader = cmd.ExecuteReader(CommandBehavior.SequentialAccess)
                            If reader.Read() Then
                                Using fs As New FileStream(dlgSalva.FileName, FileMode.Create, FileAccess.Write)
                                    Dim buffer(8191) As Byte ' 8KB buffer
                                    Dim bytesRead As Long = 0
                                    Dim totalRead As Long = 0

                                    Do
                                        ' GetBytes copies up to 8192 bytes from offset totalRead
                                        ' and returns the count, 0 at the end: a 20,000-byte file
                                        ' reads 8192, 8192 and 3616, then 0 ends the loop, whose
                                        ' last Write of 0 bytes changes nothing.
                                        bytesRead = reader.GetBytes(0, totalRead, buffer, 0, buffer.Length)
                                        fs.Write(buffer, 0, CInt(bytesRead))
                                        totalRead += bytesRead
                                    Loop While bytesRead > 0

                                    fs.Flush()
                                End Using
                            Else
                                ' No row means OPENROWSET found nothing to return.
                                Throw New Exception("Il server non ha restituito dati. Il file potrebbe non esistere o non essere accessibile.")
                            End If
                        End Using
                    End Using
                End Using

                MessageBox.Show("Backup scaricato correttamente!", "Download Completato", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("Errore durante il download: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub BtnImportaBackup_Click(sender As System.Object, e As System.EventArgs) Handles BtnImportaBackup.Click
        ' On failure this only shows its own message; the import goes on and fails later at
        ' sp_OACreate.
        VerificaEOleAutomation()

        ' Crea un OpenFileDialog per selezionare il file da importare
        Dim dlgApri As New OpenFileDialog()
        dlgApri.Filter = "Backup SQL Server (*.bak)|*.bak"
        dlgApri.Title = "Seleziona un file di backup da importare"

        If dlgApri.ShowDialog() = DialogResult.OK Then
            Dim sourceFilePath As String = dlgApri.FileName
            ' The file keeps its local name on the server.
            Dim fileName As String = Path.GetFileName(sourceFilePath)

            ' Percorso di destinazione sul server SQL (utilizzando il percorso predefinito del server)
            Dim destinationFolder As String = BackupFolder.TrimEnd("\"c)
            ' TrimEnd leaves no doubled backslash when Combine joins the name.
            Dim destinationPath As String = Path.Combine(destinationFolder, fileName)

            Try
                ' Leggi il contenuto del file in un array di byte
                Dim bakFileBytes As Byte() = File.ReadAllBytes(sourceFilePath)

                ' The whole file is read into memory before anything is sent.
                Using conn As New SqlConnection(StrConn)
                    conn.Open()

                    ' Crea una tabella temporanea per il caricamento del file
                    Using cmd As New SqlCommand("CREATE TABLE #TmpBakFile (BinData VARBINARY(MAX));", conn)
                        ' A #temp table lives only in the session that created it, so every step
                        ' up to DROP must use this same open connection.
                        cmd.ExecuteNonQuery()
                    End Using

                    ' Inserisci il contenuto del file nella tabella temporanea
                    Using cmd As New SqlCommand("INSERT INTO #TmpBakFile (BinData) VALUES (@b);", conn)
                        ' The parameter is sized to the file length so the full content is sent.
                        cmd.Parameters.Add("@b", SqlDbType.VarBinary, bakFileBytes.Length).Value = bakFileBytes
                        cmd.ExecuteNonQuery()
                    End Using

                    ' Costruisci lo script per scrivere il file binario su disco
                    Dim scriptScrittura As String = "DECLARE @obj INT, @b VARBINARY(MAX); SELECT @b = BinData FROM #TmpBakFile; " & _
                                              "EXEC sp_OACreate 'ADODB.Stream', @obj OUTPUT; EXEC sp_OASetProperty @obj, 'Type', 1; EXEC sp_OAMethod @obj, 'Open'; " & _
                                              "EXEC sp_OAMethod @obj, 'Write', NULL, @b; EXEC sp_OAMethod @obj, 'SaveToFile', NULL, @path, 2; EXEC sp_OAMethod @obj, 'Close'; EXEC sp_OADestroy @obj;"

                    ' Esegui lo script con Ole Automation nella stessa sessione
                    Using cmd As New SqlCommand(scriptScrittura, conn)
                        ' The script loads the bytes from the temp table into an ADODB.Stream of
                        ' Type 1 (binary), writes them, and saves with option 2 (overwrite), so a
                        ' server file with the same name is replaced.
                        cmd.Parameters.AddWithValue("@path", destinationPath)
                        ' No time limit, since a large file can take long to write.
                        cmd.CommandTimeout = 0
                        cmd.ExecuteNonQuery()
                    End Using

                    ' Rimuovi la tabella temporanea
                    Using cmd As New SqlCommand("DROP TABLE #TmpBakFile;", conn)
                        ' The drop frees the uploaded copy now instead of at connection close.
                        cmd.ExecuteNonQuery()
                    End Using
                End Using

                MessageBox.Show("Backup importato correttamente sul server: " & destinationPath,
                               "Importazione completata",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Information)

                ' Ricarica l'elenco dei backup disponibili
                CaricaBackupDisponibili()

            Catch ex As Exception
                MessageBox.Show("Errore durante l'importazione: " & ex.Message,
                               "Errore",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Makes sure Ole Automation Procedures is on, as needed by BtnImportaBackup's sp_OA calls: it
    ''' reads value_in_use and stops when it is 1, otherwise enables it.
    ''' </summary>
    Private Sub VerificaEOleAutomation()
        Try
            Using conn As New SqlConnection(StrConn)
                conn.Open()

                ' Script per verificare se la proprietà è già abilitata
                Dim verificaProprieta As String = "
DECLARE @value INT;
SELECT @value = CAST(value_in_use AS INT)
FROM sys.configurations
WHERE name = 'Ole Automation Procedures';

SELECT @value;
"
                Dim oleEsiste As Boolean = False

                Using cmdCheck As New SqlCommand(verificaProprieta, conn)
                    Dim risultato As Object = cmdCheck.ExecuteScalar()
                    Dim valoreOle As Integer = Convert.ToInt32(risultato)

                    oleEsiste = (valoreOle = 1)
                End Using

                ' Se la proprietà è già abilitata, esci senza fare nulla
                If oleEsiste Then
                    ' Leaving here still disposes the connection through Using.
                    Exit Sub
                End If

                ' Abilita la proprietà 'Ole Automation Procedures'
                Dim sql As String = "
EXEC sp_configure 'show advanced options', 1;
RECONFIGURE;
EXEC sp_configure 'Ole Automation Procedures', 1;
RECONFIGURE;
"
                ' 'Ole Automation Procedures' is an advanced option, so 'show advanced options'
                ' must be on and applied with RECONFIGURE before it can be set.
                Using cmd As New SqlCommand(sql, conn)
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ' The error is only shown; the caller is not told that enabling failed.
            MessageBox.Show("Errore durante l'abilitazione di Ole Automation Procedures: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
