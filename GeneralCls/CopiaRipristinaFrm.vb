' Backs up selected SQL Server company databases into a zip, and restores them from such a zip. On
' load the form reads the archive folder and the connection string, then lists every database
' whose name ends in DIT. A backup shrinks each chosen database, writes and verifies backup.bak
' inside its company folder, and backs up MPU. It then copies the company folders and any matching
' .ArcDoc folders into a temporary tree and zips that tree. A restore reverses this: it extracts
' to the same temporary tree, then for each top-level *.DIT folder it detaches the database,
' replaces the folders and runs RESTORE DATABASE, logging each step to a text file that is opened
' at the end.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports System.CommonExtend

Imports Ionic.Zip

Public Class CopiaRipristinaFrm


    ''' <summary>
    ''' Base archive folder, set on load. It holds Db.ini, one folder per company database (named
    ''' like the database, e.g. ABCSRL.DIT), the optional &lt;name&gt;.ArcDoc folders and the
    ''' TalreDor folder used for MPU.
    ''' </summary>
    Private DirArchivi As String

    ''' <summary>
    ''' Connection string read from the first line of Db.ini. Every SQL command in the form uses it,
    ''' so loading must succeed before any backup or restore.
    ''' </summary>
    Private StrConn As String

    ''' <summary>
    ''' Nome della ditta da evidenziare/selezionare (senza estensione .DIT).
    ''' </summary>
    Public DittaSelezionata As String = ""


    Private Sub FrmArchivi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim leggi As StreamReader

        ' All later paths are built as DirArchivi & "\" & name, so this value is expected without
        ' a trailing backslash.
        DirArchivi = Utility.Util.DirTxtLegge()

        ' Only the first line is read, so Db.ini must keep the connection string on line one.
        leggi = New StreamReader(DirArchivi & "\Db.ini")
        StrConn = leggi.ReadLine()
        leggi.Close()

        CartDestBackup.Text = "Nessuna cartella selezionata"
        Label2.Text = ""
        Label3.Text = ""
        Restore2.Enabled = False

        CaricaElencoDitte()

    End Sub

    ''' <summary>
    ''' Fills the checked list with database names without their ".DIT" suffix and pre-checks the
    ''' one matching DittaSelezionata. Any error shows a message and can leave the list partly
    ''' filled.
    ''' </summary>
    Private Sub CaricaElencoDitte()
        ChkListaDitte.Items.Clear()
        Dim indexDaSelezionare As Integer = -1
        Try
            Using conn As New SqlConnection(StrConn)
                conn.Open()
                ' LIKE '%DIT' matches any name ending in DIT, and ORDER BY keeps the list
                ' alphabetical.
                Using cmd As New SqlCommand("SELECT name FROM sys.databases WHERE name LIKE '%DIT' ORDER BY name", conn)
                    Using rdr As SqlDataReader = cmd.ExecuteReader()
                        While rdr.Read()
                            ' Turns "ABCSRL.DIT" into "ABCSRL", the form that GetDitteSelezionate
                            ' returns and the backup later extends back to "ABCSRL.DIT".
                            Dim nomeDitta As String = rdr("name").ToString().Replace(".DIT", "")
                            Dim idx As Integer = ChkListaDitte.Items.Add(nomeDitta)
                            ' The match ignores case, so a DittaSelezionata of "abcsrl" checks
                            ' "ABCSRL". If a duplicate matched, the last one read would be
                            ' selected.
                            If Not String.IsNullOrEmpty(DittaSelezionata) AndAlso
                               String.Equals(nomeDitta, DittaSelezionata, StringComparison.OrdinalIgnoreCase) Then
                                ChkListaDitte.SetItemChecked(idx, True)
                                indexDaSelezionare = idx
                            End If
                        End While
                    End Using
                End Using
            End Using

            ' Selecting the item and setting TopIndex scrolls the pre-chosen company into view
            ' after the list is full.
            If indexDaSelezionare >= 0 Then
                ChkListaDitte.SelectedIndex = indexDaSelezionare
                ChkListaDitte.TopIndex = indexDaSelezionare
            End If
        Catch ex As Exception
            MsgBox("Impossibile caricare l'elenco delle ditte." & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the checked names in list order. This order later sets the order of the names in the
    ''' zip file name.
    ''' </summary>
    Private Function GetDitteSelezionate() As List(Of String)
        Dim lista As New List(Of String)
        For Each item In ChkListaDitte.CheckedItems
            lista.Add(item.ToString())
        Next
        Return lista
    End Function

    Private Sub BtnSelezionaTutte_Click(sender As Object, e As EventArgs) Handles BtnSelezionaTutte.Click
        For i As Integer = 0 To ChkListaDitte.Items.Count - 1
            ChkListaDitte.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub BtnDeselezionaTutte_Click(sender As Object, e As EventArgs) Handles BtnDeselezionaTutte.Click
        For i As Integer = 0 To ChkListaDitte.Items.Count - 1
            ChkListaDitte.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub SfogliaBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SfogliaBackup.Click
        Dim dlg As New FolderBrowserDialog
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CartDestBackup.Text = dlg.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Esegue backup compattamento e creazione file zip per le ditte specificate.
    ''' </summary>
    ''' <param name="Ditte">Lista dei nomi delle ditte (es. "ABCSRL" senza estensione .DIT).</param>
    ''' <param name="CartellaDestinazione">Percorso della cartella in cui salvare lo zip. Deve esistere.</param>
    Public Sub EseguiBackupG(ByVal Ditte As List(Of String), ByVal CartellaDestinazione As String)
        ' Both checks run before the wait cursor and the connection are set up, so an early exit
        ' leaves the form unchanged.
        Dim gen As New GeneralCls
        If Not gen.EsisteCartella(CartellaDestinazione) Then
            MsgBox("La cartella di destinazione non è disponibile:" & vbCrLf & CartellaDestinazione)
            Exit Sub
        End If
        If Ditte Is Nothing OrElse Ditte.Count = 0 Then
            MsgBox("Selezionare almeno una ditta da includere nel backup.")
            Exit Sub
        End If

        ' The cursor goes back to default when the backup ends, also after an error.
        Cursor = Cursors.WaitCursor

        '**************************************************************************
        '***********  BACKUP
        '**************************************************************************

        Dim CnBck As New SqlConnection()
        Try

        ' A single connection serves every company. It is reopened after each shrink, so all later
        ' commands start from the connection string's database.
        CnBck.ConnectionString = StrConn
        CnBck.Open()

        '*****************************************************************************************************
        '***  COMPATTAMENTO E BACKUP DATABASE PER OGNI DITTA SELEZIONATA
        '*****************************************************************************************************
        For Each codDittaItem In Ditte
            Dim codDitta As String = codDittaItem
            Dim NomeBaseDati As String = codDitta

            ' Accepts names given with or without the suffix: "ABCSRL" becomes "ABCSRL.DIT", and
            ' "ABCSRL.DIT" is left as it is.
            If Not NomeBaseDati.ToUpper.EndsWith(".DIT") Then
                NomeBaseDati = codDitta & ".DIT"
            End If

            Try
                Label1.Refresh()
                Label2.Refresh()
                CartDestBackup.Refresh()

                ' Compattamento database
                Label2.Text = "Compattazione database " & NomeBaseDati
                Label2.Refresh()
                ' USE switches to the company database before DBCC SHRINKDATABASE runs with
                ' TRUNCATEONLY. SqlNome and SqlTesto escape the name for the bracket and quote
                ' contexts.
                Dim cmdCompatta As New SqlClient.SqlCommand("USE [" & SqlNome(NomeBaseDati) & "]" & vbCrLf & "DBCC SHRINKDATABASE(N'" & SqlTesto(NomeBaseDati) & "' , 0, TRUNCATEONLY)", CnBck)
                cmdCompatta.ExecuteNonQuery()

                ' Reopening starts a new session, so the backup commands below do not run inside
                ' the database chosen by USE.
                CnBck.Close()
                CnBck.ConnectionString = StrConn
                CnBck.Open()

                ' Backup database
                Label2.Text = "Backup database " & NomeBaseDati
                Label2.Refresh()
                ' SQL Server itself writes the .bak to DirArchivi\<db>\backup.bak, so the server
                ' must reach that folder by the same path. FORMAT and INIT overwrite the previous
                ' backup in that file.
                Dim cmdb As New SqlClient.SqlCommand("BACKUP DATABASE [" & SqlNome(NomeBaseDati) & "] TO  DISK = N'" & SqlTesto(DirArchivi & "\" & NomeBaseDati & "\backup.bak") & "' WITH FORMAT, INIT,  NAME = N'" & SqlTesto(NomeBaseDati) & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10", CnBck)
                cmdb.ExecuteNonQuery()

                Label2.Text = "Verifica backup " & NomeBaseDati
                Label2.Refresh()
                ' Checks that the file just written can be read as a backup set, without restoring
                ' it. A failure here falls into the Catch below.
                Dim cmdv As New SqlClient.SqlCommand("RESTORE VERIFYONLY From DISK = N'" & SqlTesto(DirArchivi & "\" & NomeBaseDati & "\backup.bak") & "'", CnBck)
                cmdv.ExecuteNonQuery()
            Catch ex As Exception
                ' A failing company only shows a message, and the loop goes on with the next one.
                ' Its old backup.bak, if present, still ends up in the zip.
                MsgBox("Backup non completato." & vbCrLf & ex.Message)
            End Try
        Next

        ' Database MPU (sempre incluso)
        Label2.Text = "Backup database MPU"
        Label2.Refresh()
        ' MPU is backed up whichever companies are chosen. This runs outside the per-company Try, so an error
        ' here ends the sub before the zip is built.
        Dim cmdMpu As New SqlClient.SqlCommand("BACKUP DATABASE [MPU] TO  DISK = N'" & SqlTesto(DirArchivi & "\TalreDor\backup.bak") & "' WITH FORMAT, INIT,  NAME = N'MPU-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10", CnBck)
        cmdMpu.ExecuteNonQuery()

        '*****************************************************************************************************
        '***  CREAZIONE CARTELLA TEMP E COPIA ARCHIVI PER OGNI DITTA
        '*****************************************************************************************************
        Label2.Text = "Preparazione archivio ZIP..."
        Label2.Refresh()

        ' The same temporary folder is used by the restore. It is wiped first so that leftovers
        ' from an earlier run are not zipped, and errors such as a missing folder are ignored.
        Dim ArchiviDest = Path.GetTempPath() & "CopiaTalreDor\"
        Try
            Directory.Delete(ArchiviDest, True)
        Catch ex As Exception
        End Try
        Directory.CreateDirectory(ArchiviDest)

        ' The suffix rule is applied again here so that folder names match the databases backed up
        ' above.
        For Each codDittaItem In Ditte
            Dim codDitta As String = codDittaItem
            Dim NomeBaseDati As String = codDitta
            If Not NomeBaseDati.ToUpper.EndsWith(".DIT") Then
                NomeBaseDati = codDitta & ".DIT"
            End If
            ' Removes the suffix in upper or lower case, e.g. "ABCSRL.DIT" to "ABCSRL", to find
            ' the companion ABCSRL.ArcDoc folder.
            Dim NomeCartella As String = NomeBaseDati.Replace(".DIT", "").Replace(".dit", "")

            ' A company without a folder under DirArchivi is skipped silently, so the zip holds
            ' only the folders that exist.
            Dim SourceDir As String = DirArchivi & "\" & NomeBaseDati
            Dim DestDir As String = ArchiviDest & NomeBaseDati
            If Directory.Exists(SourceDir) Then
                Directory.CreateDirectory(DestDir)
                DirectoryCopy(SourceDir, DestDir, True)
            End If

            ' The .ArcDoc folder is optional and is copied only when present.
            Dim SourceDirArcDoc As String = DirArchivi & "\" & NomeCartella & ".ArcDoc"
            Dim DestDirArcDoc As String = ArchiviDest & NomeCartella & ".ArcDoc"
            If Directory.Exists(SourceDirArcDoc) Then
                Directory.CreateDirectory(DestDirArcDoc)
                DirectoryCopy(SourceDirArcDoc, DestDirArcDoc, True)
            End If
        Next
        ' The MPU backup written above goes into the zip under TalreDor.
        Directory.CreateDirectory(ArchiviDest & "TalreDor")
        File.Copy(DirArchivi & "\TalreDor\backup.bak", ArchiviDest & "TalreDor\backup.bak", True)

        '************************************************************
        '**    CREA ZIP E SALVA NELLA CARTELLA DESTINAZIONE
        '************************************************************
        Dim ZipFileName As String = NomeZipDaDitte(Ditte)
        ' A threshold of -1 turns off DotNetZip's parallel deflate, so the zip is compressed on
        ' one thread. The file is created in the chosen destination folder.
        Dim zip As New ZipFile(CartellaDestinazione & "\" & ZipFileName) With {.ParallelDeflateThreshold = -1}
        ' The folder's contents go to the zip root, so entries start with the company folder, e.g.
        ' "ABCSRL.DIT/backup.bak", or with TalreDor for MPU. The restore looks for top-level *.dit
        ' folders in this layout.
        zip.AddDirectory(ArchiviDest)
        zip.Save()

        ' Closed here so the connection is released before the message box waits for the user. The
        ' Finally block closes it again on every path.
        CnBck.Close()

        MsgBox("Backup completato." & vbCrLf & vbCrLf & "File: " & ZipFileName & vbCrLf & "Cartella: " & CartellaDestinazione)

        Finally
            CnBck.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Overload: backup per una singola ditta o per tutte. Delega al metodo generico.
    ''' </summary>
    Public Sub EseguiBackupG(ByVal SoloDitta As String, ByVal CartellaDestinazione As String)
        ' Builds the list the main overload expects: every DIT database with its suffix removed
        ' when no name is given, or the one name passed in.
        Dim listaDitte As New List(Of String)
        If String.IsNullOrEmpty(SoloDitta) Then
            ' Tutte le ditte: carica da DB
            Using conn As New SqlConnection(StrConn)
                conn.Open()
                ' Uses the same query as CaricaElencoDitte. It is not inside a Try, so a
                ' connection error goes to the caller.
                Using cmd As New SqlCommand("SELECT name FROM sys.databases WHERE name LIKE '%DIT' ORDER BY name", conn)
                    Using rdr As SqlDataReader = cmd.ExecuteReader()
                        While rdr.Read()
                            listaDitte.Add(rdr("name").ToString().Replace(".DIT", ""))
                        End While
                    End Using
                End Using
            End Using
        Else
            ' The name is passed as given. The main overload adds ".DIT" only when it is missing.
            listaDitte.Add(SoloDitta)
        End If
        EseguiBackupG(listaDitte, CartellaDestinazione)
    End Sub

    ''' <summary>
    ''' Builds the zip name from the current date and time. One company puts its name in the file
    ''' name, two or three are joined with "-", and more are shown only as a count.
    ''' </summary>
    Private Function NomeZipDaDitte(ByVal Ditte As List(Of String)) As String
        ' Short date format depends on the culture, so "/" is replaced to keep the name valid as a
        ' file name. The time is hour*100+minute, e.g. 14:05 gives 1405 and 9:05 gives 905, so the
        ' suffix reads like " 12-03-2024 1405.ZIP".
        Dim Suffisso As String = " " & Format(Now, "d").Replace("/", "-") & " " & (Now.Hour * 100 + Now.Minute).ToString & ".ZIP"
        If Ditte.Count = 1 Then
            Return "Copia TalreDor ditta " & Ditte(0) & Suffisso
        ElseIf Ditte.Count <= 3 Then
            Return "Copia TalreDor ditte " & String.Join("-", Ditte) & Suffisso
        Else
            Return "Copia TalreDor ditte " & Ditte.Count.ToString & Suffisso
        End If
    End Function

    Private Sub Backup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Backup.Click
        ' The placeholder text set on load counts as "no folder chosen".
        If CartDestBackup.Text = "" OrElse CartDestBackup.Text = "Nessuna cartella selezionata" Then
            MsgBox("Selezionare la cartella di destinazione con Sfoglia.")
            Exit Sub
        End If

        Dim Ditte As List(Of String) = GetDitteSelezionate()
        If Ditte.Count = 0 Then
            MsgBox("Selezionare almeno una ditta da includere nel backup.")
            Exit Sub
        End If

        ' EseguiBackupG checks the list and the folder again, because it is public and can be
        ' called without this button.
        EseguiBackupG(Ditte, CartDestBackup.Text)
    End Sub


    ''' <summary>
    ''' Copies files and, when copySubDirs is set, the whole subtree, creating folders as needed.
    ''' Live WinCoge/MPU data and log files are never copied, and some XML files may be skipped. A
    ''' failed file shows a message and the copy goes on.
    ''' </summary>
    Private Sub DirectoryCopy(ByVal sourceDirName As String, ByVal destDirName As String, ByVal copySubDirs As Boolean)
        Dim dir As New DirectoryInfo(sourceDirName)

        If Not dir.Exists Then
            Throw New DirectoryNotFoundException("Source directory does not exist or could not be found: " + sourceDirName)
        End If

        Dim dirs As DirectoryInfo()
        dirs = dir.GetDirectories()

        If Not Directory.Exists(destDirName) Then
            Directory.CreateDirectory(destDirName)
        End If

        Dim Files() As IO.FileInfo
        Files = dir.GetFiles()

        ' The XML filter is on only when the checkbox exists and is unchecked.
        Dim EscludiXml As Boolean = ChkAncheFilesXml IsNot Nothing AndAlso Not ChkAncheFilesXml.Checked

        For Each locFile As FileInfo In Files
            Dim tempPath As String = Path.Combine(destDirName, locFile.Name)
            Label2.Text = tempPath
            Label2.Refresh()
            ' The test runs on the upper-cased destination path, so any path containing these file
            ' names is skipped, e.g. ...\ABCSRL.DIT\WinCoge.mdf.
            If Not (tempPath.ToUpper.Contains("WINCOGE.LDF") Or _
               tempPath.ToUpper.Contains("WINCOGE.MDF") Or _
               tempPath.ToUpper.Contains("MPU.LDF") Or _
               tempPath.ToUpper.Contains("MPU.MDF")) Then
                ' A file is skipped only when all three hold: the XML filter is on, the extension
                ' is .xml in any case, and the source folder path contains FattureElettroniche.
                ' Otherwise it is copied.
                If Not EscludiXml OrElse Not locFile.Extension.Equals(".xml", StringComparison.OrdinalIgnoreCase) OrElse sourceDirName.IndexOf("FattureElettroniche", StringComparison.OrdinalIgnoreCase) < 0 Then
                    Try
                        locFile.CopyTo(tempPath, True)
                        ' Each copied file also gets its permissions changed by
                        ' Utility.Util.GrantAccess. A failure in either step is reported per file.
                        Utility.Util.GrantAccess(tempPath)
                    Catch ex As Exception
                        MsgBox("Impossibile copiare il file:" & vbCrLf & locFile.Name & vbCrLf & vbCrLf & ex.Message)
                    End Try
                    Label2.Text = Label2.Text & locFile.Name
                    Label2.Refresh()
                End If
            End If

        Next

        ' The recursion passes copySubDirs down, so the exclusion and XML rules apply at every
        ' depth.
        If copySubDirs Then

            For Each subdir As DirectoryInfo In dirs

                DirectoryCopy(subdir.FullName, Path.Combine(destDirName, subdir.Name), copySubDirs)

            Next subdir

        End If

    End Sub

    ''' <summary>
    ''' Escapes a name for use inside [ ] in T-SQL by doubling "]", e.g. "A]B" becomes "A]]B".
    ''' </summary>
    Private Function SqlNome(ByVal Valore As String) As String
        Return Valore.Replace("]", "]]")
    End Function

    ''' <summary>
    ''' Escapes text for an N'...' literal by doubling single quotes, e.g. "D'Ar" becomes "D''Ar".
    ''' </summary>
    Private Function SqlTesto(ByVal Valore As String) As String
        Return Valore.Replace("'", "''")
    End Function

    Private WithEvents H As New HttpDownload
    ''' <summary>
    ''' Starts a process, waits until it exits and returns True. If it cannot be started it shows a
    ''' message and returns False. The "runas" verb asks Windows to start it elevated.
    ''' </summary>
    Function Esegue(ByVal FileName As String, ByVal Argumments As String, Optional ByVal Admin As Boolean = False) As Boolean
        Try
            Dim Prc As New Process
            With Prc
                .StartInfo.FileName = FileName
                .StartInfo.Arguments = Argumments
                .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                If Admin = True Then
                    .StartInfo.Verb = "runas"
                End If
                .Start()
                .WaitForExit()
                .Close()
            End With
        Catch ex As Exception
            MsgBox("Funzione ESEGUE: " & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Adds an Allow rule for "everyone" with full control on the folder. ContainerInherit and
    ''' ObjectInherit with NoPropagateInherit make the rule reach its direct subfolders and files
    ''' only.
    ''' </summary>
    Private Function GrantAccess(ByVal fullPath As String) As Boolean
        Dim dInfo As New DirectoryInfo(fullPath)
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
        dSecurity.AddAccessRule(New FileSystemAccessRule("everyone", FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.NoPropagateInherit, AccessControlType.Allow))
        dInfo.SetAccessControl(dSecurity)
        Return True
    End Function

    ''' <summary>
    ''' Lets the user pick a zip and enables Restore2 only when some entry name contains ".DIT" in
    ''' any case. Every pick first turns Restore2 off again.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Restore2.Enabled = False
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "ZIP Files (*.zip)|*.zip"
        openFileDialog1.CheckFileExists = True

        openFileDialog1.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing happens and Restore2 stays
        ' disabled.
        If Not openFileDialog1.FileName = "" Then
            Dim z As ZipFile = New ZipFile(openFileDialog1.FileName)
            Dim Files = z.EntryFileNames
            Dim ok As Boolean = False
            For i As Integer = 0 To Files.Count - 1
                If Files(i).ToUpper.Contains(".DIT") Then
                    ok = True
                    Exit For
                End If
            Next
            ' The archive is only read for its entry names here. It is released before the restore
            ' opens it again.
            z.Dispose()
            If ok = True Then
                FileOrigRipristino.Text = openFileDialog1.FileName
                Restore2.Enabled = True
            Else
                MsgBox("Il file selezionato non è un archivio di backup TalreDor." & vbCrLf & openFileDialog1.FileName)
            End If

        End If
    End Sub


    ''' <summary>
    ''' Extracts the chosen zip and restores every top-level *.DIT folder the user confirms. Notes
    ''' build up in info, are written to a temporary log file and shown at the end.
    ''' </summary>
    Private Sub Restore2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Restore2.Click
        Cursor = Cursors.WaitCursor
        Dim info As String = ""
        Dim Ditta As String
        Dim sOldDir As String()
        Dim res As MsgBoxResult

        Label3.Text = "Decompressione archivio..."
        Label3.Refresh()

        ' This is the same temporary folder the backup uses. A failed delete is only logged, and
        ' CreateDirectory then reuses the existing folder.
        Dim ArchiviDest = Path.GetTempPath() & "CopiaTalreDor\"
        Try
            Directory.Delete(ArchiviDest, True)
        Catch ex As Exception
            info = info & vbCrLf & "Eliminazione: " & ArchiviDest & ex.Message
        End Try
        Directory.CreateDirectory(ArchiviDest)

        ' Files from the zip are unpacked under the temporary folder in the layout the backup
        ' built, e.g. ABCSRL.DIT\backup.bak and TalreDor\backup.bak.
        Using zip As New ZipFile(FileOrigRipristino.Text)
            info = info & vbCrLf & "Estrazione: " & FileOrigRipristino.Text
            zip.ExtractAll(ArchiviDest)
        End Using


        'SE è STATA ESEGUITA UNA DUMP tools CONFR IN FORMATO SQLSERVER IL DB è memorizzatoin un file di estensioone .RAW
        Dim Lista() As String = Directory.GetDirectories(ArchiviDest, "*.DIT")
        info = info & vbCrLf & "Connessione : " & New SqlConnectionStringBuilder(StrConn).DataSource
        Dim Cn As New SqlConnection()
        Cn.ConnectionString = StrConn
        ' The connection is opened before the Try, so a failure here leaves the wait cursor on and
        ' writes no log.
        Cn.Open()
        Try
        '**************************************************************************************
        '*********  La stringa Destinazione deve contenere 
        'il nome del file di fine eg c:\anyway\nome.dit
        'IL SISTEMA NON ELIMINA IL file c:\anyway\nome
        'le istruzioni che seguono funzionano solo se contengono .bak 
        'le operazioni vegnono eseguite per ogni file DIT 
        For i As Integer = 0 To Lista.Length - 1
            ' Lista holds only top-level folders matching *.DIT. The MPU TalreDor folder is
            ' extracted but never restored here. The last path segment, e.g. "ABCSRL.DIT", serves
            ' as the folder name and the database name.
            sOldDir = Lista(i).Split("\"c, "/"c)
            Ditta = sOldDir(sOldDir.Length - 1) 'contiene il nome del file da elaborare
            Label3.Text = "Ripristino ditta " & Ditta
            Label3.Refresh()

            If Directory.Exists(DirArchivi & "\" & Ditta) = True Then
                ' Mid(..., Len-4) drops the four-character suffix for display, e.g. "ABCSRL.DIT"
                ' shows as "ABCSRL".
                res = MsgBox("La ditta " & Mid(Ditta, 1, Len(Ditta) - 4) & " è già presente." & vbCrLf & "Procedere con il ripristino dalla copia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            Else
                res = MsgBox("La ditta " & Mid(Ditta, 1, Len(Ditta) - 4) & " non è presente." & vbCrLf & "Procedere con il ripristino dalla copia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            End If
            ' Answering No skips the company completely, leaving its folders and database as they
            ' are.
            If res = MsgBoxResult.Yes Then

                '*****************************************************
                '*****      SE ESISITE IL FILE BACKUP.BAK 
                '*****************************************************
                'IL FILE CONTENENTE L'ARCHIVIO PRINCIPALE .BAK DEVE AVERE NOME BACKUP.BAK
                'IL FILE CONTENENTE IL LOG .LDF DEVE AVERE LO STESSO NOME DEL FILE CONTENTE L'ARCHIVIO PRINCIPALE .MDF 
                'DALLA PRIMA VERSIONE DI CONFR ANCHE LWE DUMP ESEGUITE CON LO STRUMENTO DI COMADA 
                'DUMP TOOL IN FOMATO .BAK LASCIAVA SEMPRE PRESENTE UN FILE MDF E LDF CON INFORMAZIONI INUTILI
                '************************************************************
                If IO.File.Exists(Lista(i) & "\\backup.bak") Then
                    'Provo a scollegare il database
                    Dim cmdd As New SqlClient.SqlCommand("EXEC master.dbo.sp_detach_db @dbname = N'" & SqlTesto(Ditta) & "'", Cn)
                    ' Detach fails when the database is missing or in use. This is only logged,
                    ' and RESTORE WITH REPLACE below still overwrites it.
                    Try
                        cmdd.ExecuteNonQuery()
                    Catch ex As Exception
                        info = info & vbCrLf & "Detach DB: " & Ditta
                    End Try

                    info = info & vbCrLf & "Eliminazione cartella ditta: " & Ditta
                    Try
                        ' Deletes the company's folder and its .ArcDoc folder before copying in
                        ' the archive's version, so no old files remain. Errors only add to the
                        ' log.
                        If Directory.Exists(DirArchivi & "\" & Ditta) Then
                            Directory.Delete(DirArchivi & "\" & Ditta, True)
                        End If
                        If Directory.Exists(DirArchivi & "\" & Mid(Ditta, 1, Len(Ditta) - 4) & ".ArcDoc") Then
                            Directory.Delete(DirArchivi & "\" & Mid(Ditta, 1, Len(Ditta) - 4) & ".ArcDoc", True)
                        End If

                    Catch ex As Exception
                        info = info & vbCrLf & "Eliminazione cartella " & DirArchivi & "\" & Ditta & " " & ex.Message
                    End Try

                    ' The company folder from the archive is copied back by DirectoryCopy, which
                    ' skips WinCoge.mdf/ldf. The backup.bak used by RESTORE is therefore the one
                    ' taken from the zip.
                    info = info & vbCrLf & "Copia da " & ArchiviDest & " a " & DirArchivi & "Questa segnalazione non comporta problemi al ripristino"
                    'copia della cartella dal rar alla cartella server
                    DirectoryCopy(ArchiviDest & Ditta, DirArchivi & "\" & Ditta, True)

                    ' The .ArcDoc folder is restored only when the archive contains one.
                    If Directory.Exists(ArchiviDest & Mid(Ditta, 1, Len(Ditta) - 4) & ".ArcDoc") Then
                        DirectoryCopy(ArchiviDest & Mid(Ditta, 1, Len(Ditta) - 4) & ".ArcDoc", DirArchivi & "\" & Mid(Ditta, 1, Len(Ditta) - 4) & ".ArcDoc", True)
                    End If

                    'Copio  mdf e ldf della ditta in winCoge.mdf : dirDestinazione & "\WinCoge.mdf" dove la procedura di restore scrive
                    'perchè di mdf e ldf nella cartella temporanea sono presenti quelli con i nomi originali
                    'ad esempio se che si sta riplicando la ditta ABC Srl WinCoge.mdf & "\WinCoge.mdf" verrà scritto su ABCSRL.mdf

                    Try
                        ' Any WinCoge.mdf/ldf in the folder is set aside as a .TMP copy and
                        ' deleted, so RESTORE can create these files under the MOVE targets. Each
                        ' step is wrapped so that a missing file only adds a line to the log.
                        File.Copy(DirArchivi & "\" & Ditta & "\WinCoge.mdf", DirArchivi & "\" & Ditta & "\" & "WinCogeMDF.TMP", True)
                    Catch ex As Exception
                        info = info & vbCrLf & "Copia da " & DirArchivi & "\" & Ditta & "\WinCoge.mdfa " & DirArchivi & "\" & Ditta & "\" & "WinCogeMDF.TMP - " & ex.Message
                    End Try
                    Try
                        File.Delete(DirArchivi & "\" & Ditta & "\WinCoge.mdf")
                    Catch ex As Exception
                        info = info & vbCrLf & "Eliminazione da " & DirArchivi & "\" & Ditta & "\WinCoge.mdf - " & ex.Message
                    End Try
                    Try
                        File.Copy(DirArchivi & "\" & Ditta & "\WinCoge.ldf", DirArchivi & "\" & Ditta & "\" & "WinCogeLDF.TMP", True)
                    Catch ex As Exception
                        info = info & vbCrLf & "Copia da " & DirArchivi & "\" & Ditta & "\WinCoge.lmdfa " & DirArchivi & "\" & Ditta & "\" & "WinCogelDF.TMP - " & ex.Message
                    End Try
                    Try
                        File.Delete(DirArchivi & "\" & Ditta & "\WinCoge.ldf")
                    Catch ex As Exception
                        info = info & vbCrLf & "Eliminazione da " & DirArchivi & "\" & Ditta & "\WinCoge.ldf - " & ex.Message
                    End Try


                    info = info & vbCrLf & "Restore backup.bak ditta " & Ditta
                    'le istruzioni che seguono funzionano solo se contengono .bak 
                    '25-03-2013 AGGIUNTO IL PARAMETRO NOUNLOAD che disconnette l'utente corrente e se stesso dalla sessione
                    Dim sc As String
                    ' REPLACE overwrites any database with this name. MOVE maps the logical files
                    ' WinCoge and WinCoge_log to WinCoge.mdf/.ldf in the company folder, so the
                    ' backup must contain files with those logical names.
                    sc = "RESTORE DATABASE [" & SqlNome(Ditta) & "] FROM  DISK = N'" & SqlTesto(DirArchivi & "\" & Ditta & "\backup.bak") & "' WITH REPLACE " & vbLf & _
                        ",  MOVE N'WinCoge' TO N'" & SqlTesto(DirArchivi & "\" & Ditta & "\WinCoge.mdf") & "',  MOVE N'WinCoge_log' TO N'" & SqlTesto(DirArchivi & "\" & Ditta & "\WinCoge.ldf") & "',  NOUNLOAD,  STATS = 5"
                    'cervellotico il formato ma il comando in questo formato funziona, la regola è file database + il carattere \ + il nome file
                    cmdd = New SqlClient.SqlCommand(sc, Cn)
                    Try
                        ' A failed restore is shown and logged, and the loop goes on with the next
                        ' company.
                        cmdd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Impossibile ripristinare la ditta " & Ditta & " dal file backup.bak." & vbCrLf & ex.Message)
                        info = info & vbCrLf & "impossibile ripristinare la ditta " & Ditta & " - " & ex.Message
                    End Try
                    info = info & vbCrLf & "*********************************"
                Else
                    ' Without backup.bak the folder is still copied back, but no database is
                    ' restored. The note is logged for the user.
                    info = info & vbCrLf & "La cartella della ditta " & Ditta & " non contiene il file backup.bak e non può essere ripristinata"
                    DirectoryCopy(ArchiviDest & Ditta, DirArchivi & "\" & Ditta, True)
                End If
            End If
        Next
        Finally
            ' Runs even if an error escapes the loop, so the connection is closed and the cursor
            ' reset. The log below is still not written in that case.
            Cn.Close()
            Cursor = Cursors.Default
        End Try

        ' Scrivo il log su file temporaneo e lo apro automaticamente
        Dim logPath As String = Path.GetTempPath() & "LogRestoreTalreDor.txt"
        ' WriteAllText overwrites the previous run's log. The opening step that follows has its
        ' errors ignored, so the final message always appears.
        IO.File.WriteAllText(logPath, info)
        Try
            Utility.Util.ApriConSistema(logPath)
        Catch ex As Exception
        End Try
        ' Reminds the user to restart the program so that newly restored companies are loaded.
        MsgBox("Ripristino completato." & vbCrLf & "Riavviare TalreDor per caricare eventuali nuove ditte.")
    End Sub


End Class
