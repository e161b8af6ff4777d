' Lets the user choose a company archive, brings its schema up to the program version and opens it
' by filling the shared DbDitta connection settings. Each archive is a SQL Server database named
' after a "*.DIT" folder. Init must run before the form loads: it reads the variant flags from the
' registry, stores the program version in Ver, sets DirArchivi and fills the list, either from
' folders on disk or, in the cloud case, from the server. Load then reads the server connection
' string from Db.ini or Dbcloud.ini and compares the sample archive's stored version with Ver,
' which may lead EsegueConfrDb to restore the sample and MPU databases and update the other
' archives. Opening a company backs it up when its last backup is old, attaches it when only its
' files exist, and then updates or rejects it by the version in its "General"/"Ver" setting.
Imports System.Data.SqlClient
Imports MdbSQL
Imports System.IO
Imports System.Windows.Forms

Public Class SelezioneDitta
    Inherits Form
    ''' <summary>
    ''' Schema comparer. Its Avanzamento event feeds the progress labels, and Load copies the
    ''' variant flags into it.
    ''' </summary>
    Private WithEvents Confr As ConfrDb.ConfrDb = New ConfrDb.ConfrDb
    ''' <summary>
    ''' Splash form that is hidden when this form is activated.
    ''' </summary>
    Public Property frmSplash As Form = Nothing

    ''' <summary>
    ''' Folders and connection strings of the chosen archive. Opening a company fills it, and the
    ''' code that runs afterwards reads it.
    ''' </summary>
    Public DbDitta As DbDitta
    Dim DirArchivi As String
    Dim Ver As Version
    Public Errore As Integer = 0
    Private En As Mengine = New Mengine
    ''' <summary>
    ''' Server connection that Load opens on the sample archive. It is declared WithEvents so that
    ''' its Avanzamento progress appears in Label1.
    ''' </summary>
    Private WithEvents Db As Mdb = New Mdb
    ''' <summary>
    ''' Dot-separated parts of an archive's stored version. Indexes 0 to 3 must exist, or building
    ''' the Version from them throws.
    ''' </summary>
    Dim VerDBa() As String = New String(4) {}
    ''' <summary>
    ''' Version read from the last archive examined. It is compared with Ver to choose between
    ''' updating the archive and refusing it.
    ''' </summary>
    Dim VerDB As Version
    Dim eX, eY As Integer
    ''' <summary>
    ''' Variant flags set by Init. Init never sets both to true. They switch the URLs, the published
    ''' version file and the prefix of the update.exe argument.
    ''' </summary>
    Public ProgrammaCespiti As Boolean = False
    Public ProgrammaLotti As Boolean = False
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' Returns False only when reading the local archive folder fails, after showing the error.
    ''' Otherwise it returns True. It must run before the form is shown, because Load uses the
    ''' DirArchivi, Ver and flags set here.
    ''' </summary>
    Function Init(VerX As Version) As Boolean

        Const SubKey = "SOFTWARE\WOW6432Node\JalroRen Evolution\TalreDor"
        Const Keyname = "Menu"
        Dim MenuScelto, Str As String

        Dim regKey As Microsoft.Win32.RegistryKey
        ' Open the Registry key
        regKey = My.Computer.Registry.LocalMachine.OpenSubKey(SubKey)
        If regKey IsNot Nothing Then
            MenuScelto = CStr(regKey.GetValue(Keyname, String.Empty))
            ' Only the exact values "Lotti" and "Cespiti" pick a variant. Any other value,
            ' including the empty default returned when the value is missing, leaves the plain
            ' program.
            Select Case MenuScelto
                Case "Lotti"
                    ProgrammaLotti = True
                    ProgrammaCespiti = False
                Case "Cespiti"
                    ProgrammaLotti = False
                    ProgrammaCespiti = True
                Case Else
                    ProgrammaCespiti = False
                    ProgrammaLotti = False
            End Select

        Else
            ProgrammaCespiti = False
            ProgrammaLotti = False
        End If
        If regKey IsNot Nothing Then regKey.Close()


        Console.ReadLine()
        Dim GNCls As New GeneralCls
        ' Cloud case: the server named in Dbcloud.ini supplies the list of archives, and no folder
        ' scan takes place.
        If GNCls.DaNoiCloud() Then

            ' The fourth field is taken from VerX.MinorRevision, which holds the low 16 bits of
            ' VerX's revision.
            Ver = New Version(VerX.Major, VerX.Minor, VerX.Build, VerX.MinorRevision)

            LblVersione.Text = Ver.ToStringVer()

            DirArchivi = Utility.Util.DirTxtLegge()


            ' cerco in Dbcloud.ini     ciò che viene prima del primo ";"
            Dim ssWCF As New StreamReader(DirArchivi & "\Db.ini")

            If GNCls.DaNoiCloud() Then
                ssWCF.Close()
                ssWCF = New StreamReader(DirArchivi & "\Dbcloud.ini")
            End If

            ' Keeps the text before the first ";" and strips "Data Source=". For example, "Data
            ' Source=SRV\SQLEXPRESS;Integrated Security=True" shows as "SRV\SQLEXPRESS".
            Dim Str1 As String = ssWCF.ReadLine.Split(";")(0)
            ssWCF.Close()
            Str1 = Str1.Replace("Data Source=", "")

            LabelDirTI.Text = "cartella di lavoro: " & Str1 & " (" & DirArchivi & "\Dbcloud.ini)"

            ListDitte.Items.Clear()
            Dim f As String

            ' Names returned by the comparer keep their ".DIT" suffix, which is removed for
            ' display. "Alfa.DIT" is listed as "Alfa".
            For Each f In Confr.ListaDitteSulServer()
                ListDitte.Items.Add(f.Replace(".DIT", ""))
            Next

            Return True
        Else

            DirArchivi = Utility.Util.DirTxtLegge()

            Ver = New Version(VerX.Major, VerX.Minor, VerX.Build, VerX.MinorRevision)
            LblVersione.Text = Ver.ToStringVer

            LabelDirTI.Text = "cartella di lavoro: " & DirArchivi

            SQLServer.isServer(Utility.Util.DittaEsempioCs())

            ' The warning label appears only when this user cannot write to the archive folder.
            lbPermessiCartellaArchivi.Visible = Not Utility.Util.PermissionWrite()


            LblDittaSelezionata.Text = ""
            ListDitte.Items.Clear()


            Try
                Dim directory As DirectoryInfo = New DirectoryInfo(DirArchivi)
                ' The pattern can also match names that merely contain ".DIT", so the loop below
                ' re-checks the ending.
                Dim dirs As DirectoryInfo() = directory.GetDirectories("*.DIT")
                Dim predefinito As String = GetSetting("TalreDor", "Cartelle", "ArchivioPredefinito", "")

                Dim i As Integer
                For i = 0 To dirs.Length - 1
                    ' Mid is 1-based, so starting at Len-3 takes the last four characters. For
                    ' "Alfa.DIT" (length 8), characters 5 to 8 are ".DIT"; InStr then finds
                    ' position 5, and Mid(name, 1, 4) gives "Alfa".
                    If Mid(dirs(i).Name.ToUpper, Len(dirs(i).Name) - 3, 4) = ".DIT" Then
                        ListDitte.Items.Add(Mid(dirs(i).Name, 1, InStr(dirs(i).Name.ToUpper, ".DIT") - 1))
                    End If
                Next

                ' On first use, or when the setting is empty, DittaEsempio becomes the stored
                ' default archive.
                If predefinito = "" Then
                    SaveSetting("TalreDor", "Cartelle", "ArchivioPredefinito", "DittaEsempio")
                    predefinito = "DittaEsempio"
                End If

                If ListDitte.Items.Count > 0 Then
                    ' If a name is not in the list, setting SelectedItem to it leaves nothing
                    ' selected.
                    ListDitte.SelectedItem = predefinito
                End If

                ' Covers a default that is not among the folders, and an empty list: the default
                ' is reset to DittaEsempio and selection is tried again.
                If ListDitte.SelectedItem <> predefinito Then
                    SaveSetting("TalreDor", "Cartelle", "ArchivioPredefinito", "DittaEsempio")
                    ListDitte.SelectedItem = "DittaEsempio"
                End If


            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try

            Return True
        End If

    End Function

    ''' <summary>
    ''' Builds DbDitta for the selected name, keeps a recent server backup, makes sure the database
    ''' is attached, and then checks the stored version. After an update, or when nothing needs
    ''' doing, it closes the form. It raises an error when the archive's files are missing or the
    ''' archive is newer than the program.
    ''' </summary>
    Private Sub btApriLaDittaSelezionata_Click(sender As System.Object, e As System.EventArgs) Handles btApriLaDittaSelezionata.Click
        Dim StrCmd As String, DirCancella As String, SoloNomeDitta As String
        If ListDitte.SelectedItems.Count = 0 Then
            MsgBox("Nessuna ditta selezionata")
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        SoloNomeDitta = CStr(ListDitte.SelectedItems(0))
        ' StrConn is the server string with the catalog "<name>.DIT". It is also pushed into
        ' Database_INIT so that the data layer works on the same archive.
        DbDitta.NomeDitta = CStr(ListDitte.SelectedItems(0))
        DbDitta.DirDittaCorrente = DirArchivi & "\" & SoloNomeDitta & ".DIT"
        DbDitta.DirArcDoc = DirArchivi & "\" & SoloNomeDitta & ".ArcDoc"
        DbDitta.StrConn = DbDitta.DB & ";Initial Catalog=" & DbDitta.NomeDitta & ".DIT"
        Database.Database_INIT.connectionstring = DbDitta.StrConn
        ' Remembers the name of the last opened archive under the "StrConn" setting.
        SaveSetting("TalreDor", "Cartelle", "StrConn", SoloNomeDitta)
        DbDitta.MpuStrConn = DbDitta.DB & ";Initial Catalog=MPU"
        SoloNomeDitta = CStr(ListDitte.SelectedItems(0))

        DbDitta.DirTi = DirArchivi
        DbDitta.DirTalreDor = DirArchivi & "\TalreDor"


        Dim En As Mengine = New Mengine
        Dim Db As Mdb = New Mdb
        ' Server-level connection with no catalog, used for the msdb and master queries and for
        ' the backup and attach commands.
        Db.Open(En, DbDitta.DB) ' apro la ditta sDir

        Dim NomeDatabase As String = DbDitta.NomeDitta & ".DIT"

        Dim StrSql As String

        ' Reads the latest backup finish date that SQL Server recorded for this database.
        StrSql = "select database_name,max(backup_finish_date) as dt from msdb..backupset
                             where database_name='" & SqlTesto(NomeDatabase) & "'
                             group by database_name"
        Dim rdb As New Recordset(Db, StrSql)
        DbDitta.DtUltimoBackup = rdb.Field("dt").Value
        rdb.Dispose()

        Dim GnCls As New GeneralCls
        Try
            GnCls.DaNoi()
            ' DateDiff counts day boundaries. A last backup 16 days ago triggers a new one; one 15
            ' days ago does not.
            If DateDiff("d", DbDitta.DtUltimoBackup, Now()) > 15 Then
                Label1.Text = "Copia interna"
                Label1.Refresh()
                ' The file name carries today's date as dd-MM-yy, so a second backup on the same
                ' day overwrites the first (FORMAT, INIT).
                StrCmd = "BACKUP DATABASE [" & SqlNome(NomeDatabase) & "] TO  DISK = N'" & SqlTesto(DirArchivi) & "\" & SqlTesto(NomeDatabase) & "\backup " & Format(Now, "dd-MM-yy") & ".bak' WITH FORMAT, INIT,  NAME = N'" & SqlTesto(NomeDatabase) & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10"
                Db.Execute(StrCmd)

                '*************************
                ' Cancella i file piu di 1 mese  
                Dim directory As DirectoryInfo = New DirectoryInfo(DirArchivi & "\" & NomeDatabase)
                Dim ff() As FileInfo = directory.GetFiles()

                ' Walks the folder oldest first and deletes only ".bak" files created more than 31
                ' days ago, so the backup just written is kept.
                For Each f As FileInfo In ff.OrderBy(Function(p) p.CreationTime).ToArray
                    If f.Extension.ToUpper = ".BAK" Then
                        If DateDiff("d", f.CreationTime, Now()) > 31 Then
                            f.Delete()
                        End If
                    End If
                Next

                '*************************
                Label1.Text = ""
                Label1.Refresh()
                ' backup MPU

                If GnCls.DaNoi Then
                    StrCmd = "BACKUP DATABASE [MPU] TO  DISK = N'c:\ti2\TalreDor\backup " & Format(Now, "dd-MM-yy") & ".bak' WITH FORMAT, INIT,  NAME = N'" & SqlTesto(NomeDatabase) & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10"
                    Db.Execute(StrCmd)
                End If
            End If
        Catch ex As Exception
        End Try

        ' Finds whether the archive is attached to the server. NoMatch means it is not attached.
        StrSql = "SELECT name FROM master.dbo.sysdatabases where Name='" & SqlTesto(DbDitta.NomeDitta) & ".DIT'"
        Dim R As New Recordset(Db, StrSql)

        ' The archive is not attached. Without JalroRen.mdf, an Access file is imported if
        ' present; otherwise the existing files are attached.
        If R.NoMatch Then   ' database collegato in SqlExpress
            ' cerco di accedere alla ditta sD:\Archivio dati\JalroRen e vedo se il database è collegato
            ' Se non lo trovo provo da DirDittaCorrente
            If Not GnCls.EsisteFile(DbDitta.DirDittaCorrente & "\JalroRen.mdf") Then
                If GnCls.EsisteFile(DbDitta.DirDittaCorrente & "\WinCoge.accdb") Then
                    Dim dlg As ConfrDb.ImportaDaAccessFrm = New ConfrDb.ImportaDaAccessFrm
                    ' The imported database is then brought to the current schema by the comparer
                    ' and stamped with Ver, so the version check below passes.
                    dlg.ImportaSingoloArchivio(DbDitta.DirTi, DbDitta.NomeDitta, DbDitta.DB)
                    dlg.ShowDialog()

                    Label1.Visible = True
                    Cursor = Cursors.WaitCursor
                    Confr.ConfrontaUnaDitta(DbDitta.StrConn, DirArchivi, VerDB)
                    Cursor = Cursors.Default
                    Label1.Visible = False

                    Dim D As Mdb = New Mdb
                    D.Open(En, DbDitta.StrConn)
                    GnCls.WriteINIfile(D, "General", "Ver", Ver.ToStringVer())
                    D.mClose()


                Else
                    MsgBox("Impossibile aprire la ditta: mancano dei files")
                    R.Dispose()
                    Db.mClose()
                    Cursor = Cursors.Default
                    ' Releases the recordset and the connection first, then raises. The error
                    ' propagates to whoever called this handler, such as the double-click or Enter
                    ' handlers.
                    Err.Raise(1000, , "Impossibile aprire la ditta: mancano dei files")
                End If

            Else
                Try
                    ' Attaches JalroRen.mdf and JalroRen.ldf from the archive folder under the
                    ' name "<name>.DIT". Quotes and brackets are doubled by SqlTesto and SqlNome.
                    StrCmd = "CREATE DATABASE [" & SqlNome(DbDitta.NomeDitta) & ".DIT] ON 
                                    ( FILENAME = N'" & SqlTesto(DbDitta.DirDittaCorrente) & "\JalroRen.mdf' ),
                                    ( FILENAME = N'" & SqlTesto(DbDitta.DirDittaCorrente) & "\JalroRen.ldf' )
                                    FOR ATTACH"
                    Db.Execute(StrCmd)
                Catch ex As Exception
                    ' A failed attach shows the server's message and ends opening without raising,
                    ' so the form stays open.
                    MsgBox("Il database nella cartella " & DbDitta.NomeDitta & ".DIT  non è collegato ad sql." & vbCrLf & vbCrLf & "Impossibile allegare il database" & vbCrLf & ex.Message)
                    R.Dispose()
                    Db.mClose()
                    Cursor = Cursors.Default
                    Exit Sub
                End Try

                Cursor = Cursors.Default
            End If
        End If
        R.Dispose()
        Db.mClose()

        '***************
        'verifico la versione degli archivi
        Dim D1 As Mdb = New Mdb
        Dim MyGeneralCls As New GeneralCls

        D1.Open(En, DbDitta.StrConn)

        Dim VerDB1 As String = MyGeneralCls.ReadINIfile(D1, "General", "Ver", "")
        VerDBa = VerDB1.Split(".")
        ' A stored value with fewer than four dot-separated parts makes the indexing throw.
        VerDB = New Version(VerDBa(0), VerDBa(1), VerDBa(2), VerDBa(3))

        D1.mClose()
        '***************

        If VerDB < Ver And InStr(DbDitta.StrConn.ToUpper, "DITTAESEMPIO.DIT") = 0 Then


            ' Metto le routine al posto giusto
            MskBox.ShowInformation("La versione nell'archivio Dati e' inferiore a quella del programma, procedo con l'aggiornamento", "TalreDor - " + ListDitte.SelectedItems(0))
            Label1.Visible = True

            Cursor = Cursors.WaitCursor

            ' The comparer receives the archive's old version, VerDB, together with the archive's
            ' connection string.
            Confr.ConfrontaUnaDitta(DbDitta.StrConn, DirArchivi, VerDB)

            Cursor = Cursors.Default
            Label1.Visible = False

            Dim D As Mdb = New Mdb
            D.Open(En, DbDitta.StrConn)
            ' Stamps the archive with Ver so that the next open skips the update.
            MyGeneralCls.WriteINIfile(D, "General", "Ver", Ver.ToStringVer())
            D.mClose()

            ' Setting VerDB to Ver keeps the newer-archive check below from firing. Close does not
            ' end this method, which runs on to its end.
            VerDB = Ver
            Me.Close()


        End If

        ' An archive stamped with a newer version than the program is refused. The message is
        ' shown first, then an error is raised to the caller.
        If VerDB > Ver Then
            Dim Str As String = "La versione dell'archivio Dati (" & VerDBa(0) & "." & VerDBa(1) & "." & VerDBa(2) & "." & VerDBa(3) & ") e' superiore a quella del programma (" & Ver.ToString() & "), aggiornare il programma all'ultima versione"
            MsgBox(Str, MsgBoxStyle.Exclamation, "TalreDor")
            Err.Raise(3002, "Selezione ditta", Str)
        End If

        DbDitta.StrConnLocale = ""
        Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking an item has the same effect as pressing the open button.
    ''' </summary>
    Private Sub ListDitte_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListDitte.DoubleClick
        btApriLaDittaSelezionata_Click(btApriLaDittaSelezionata, Nothing)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Stores the selected archive as the default that Init selects next time. It needs a
        ' selected item.
        SaveSetting("TalreDor", "Cartelle", "ArchivioPredefinito", CStr(ListDitte.SelectedItems(0)))
    End Sub


    ''' <summary>
    ''' Comparer progress is shown both in Label1 and in Label8, which the wait panel's callers
    ''' clear before use.
    ''' </summary>
    Private Sub Confr_Avanzamento(L As String) Handles Confr.Avanzamento
        Label1.Text = L
        Label1.Refresh()
        Label8.Text = L
        Label8.Refresh()
    End Sub


    ''' <summary>
    ''' Runs after Init. It checks for a newer program, learns the archives' version from the sample
    ''' database, may update the archives, and then sets up the licence text and the message page.
    ''' </summary>
    Private Sub SelezioneDitta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The variants hide the video course link and pass their flag to the comparer.
        If ProgrammaCespiti Or ProgrammaLotti Then
            If ProgrammaCespiti Then
                VideoCorso.Visible = False
                Confr.ProgrammaCespiti = ProgrammaCespiti
            End If
            If ProgrammaLotti Then
                VideoCorso.Visible = False
                Confr.ProgrammaLotti = ProgrammaLotti
            End If
        End If


        ' The form stays disabled while the checks run and is enabled again at the end. Show,
        ' Refresh and BringToFront paint it before the slow network and database work.
        Enabled = False
        LblSnHd.Text = ""


        Show()
        Refresh()
        BringToFront()


        ' TLS 1.2 is set before the HTTPS requests made by VerificaNuovaVersione and the browser
        ' control.
        Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        ' Passing False keeps a failed version check silent.
        VerificaNuovaVersione(False)
        '================================================================================


        ' leggo DbDitta.DB da Db:init File Db.ini)
        Dim di As StreamReader = New StreamReader(DirArchivi & "\Db.ini")
        Dim GnCls As New GeneralCls
        If GnCls.DaNoiCloud() Then
            di.Close()
            di = New StreamReader(DirArchivi & "\Dbcloud.ini")
        End If

        ' The whole first line is the server connection string. It is the base that every
        ' per-archive connection string is built on.
        DbDitta.DB = di.ReadLine
        di.Close()
        ' The sample archive stands for the installed archives when the stored version is read.
        Db.Open(En,
                DbDitta.DB & ";Database=DittaEsempio.DIT")

        LblSnHd.Text = GnCls.GeneraSnHd()

        BtnBackupNuovaVersione.Visible = GnCls.DaNoi()
        LabelDaNoi.Visible = GnCls.DaNoi()

        Dim VerDB1 As String = GnCls.ReadINIfile(Db, "General", "Ver", "")
        VerDB = VerDB1.ToVersion
        Db.mClose()

        ' On a local folder, older archives are updated at once. On a network path, only machines
        ' where DaNoi is true go on; the others get the message and the form closes.
        If VerDB < Ver Then
            If Not GnCls.IsNetworkPath(DirArchivi) Then
                EsegueConfrDb()
            Else
                If Not GnCls.DaNoi() Then
                    Dim sMsgErrore As String
                    sMsgErrore = "Su questo pc è installata una versione di TalreDor più recente rispetto alla versione degli archivi." & vbCrLf &
                                 "Chiudere TalreDor e installare l'ultima versione di TalreDor sul pc principale (server)."
                    myLogger.Debug(sMsgErrore)
                    MsgBox(sMsgErrore, MsgBoxStyle.Critical, "Errore")
                    Me.Close()
                End If
            End If
        End If

        ' Default shareware text, replaced below when a valid licence is found.
        Acquista.Text = "Registrati ed Acquista!"

        LblLicenza.Text = "TalreDor è in esecuzione in modalità shareware. Si possono provare tutte le funzioni con sole limitazioni nel numero di operazioni inseribili."
        LblLicenza.Text = LblLicenza.Text & vbCrLf & "Per ricevere assitenza:"
        LblLicenza.Text = LblLicenza.Text & vbCrLf & "supporto@software-contabile.example"
        LblLicenza.Text = LblLicenza.Text & vbCrLf & "Tel. 000 0000000"

        Dim LicenzaLetta As Boolean = False
        ' A Standard or DIDATTICO licence counts as valid. Without one, a VolPe setting of "X"
        ' changes only the label text.
        If GnCls.LicenzaValida(GeneralCls.TipiLic.Standard) Or GnCls.LicenzaValida(GeneralCls.TipiLic.DIDATTICO) Then
            LicenzaLetta = True
            LblLicenza.Text = "Licenza valida"
            Acquista.Text = "acquista licenze opzionali"
        Else
            Dim volPe As String = GetSetting("TalreDor", "ArcDoc", "VolPe", "").ToUpper()
            If volPe = "X" Then
                LblLicenza.Text = "Licenza valida fino al 31/12/2030"
            End If
        End If
        '***********************************************
        'Carico la pagina dei messaggi dal sito
        Try
            ' Identifier sent to the message page: the stored licence number, or GeneraSnHd when
            ' none is stored. Where DaNoi is true, a fixed text replaces it.
            Dim NumLicenza = GnCls.LicenzaLegge(GeneralCls.TipiLic.Standard, False)
            If NumLicenza = "" Then
                NumLicenza = GnCls.GeneraSnHd()
            End If
            If GnCls.DaNoi() Then
                NumLicenza = "Da Noi xx"
            End If

            Dim VolPe As String = GetSetting("TalreDor", "ArcDoc", "VolPe", "")
            Dim UrlLic As String
            ' Both branches build the same address. The variants replace it with their own fixed
            ' page.
            If LicenzaLetta Then
                UrlLic = "https://www.software-contabile.example/MsgUtenti/start.aspx?NLicenza=" & NumLicenza & "-" & GnCls.GeneraSnHd() & "&Ver=" & Ver.ToString() & "&Vol=" & VolPe
            Else
                UrlLic = "https://www.software-contabile.example/MsgUtenti/start.aspx?NLicenza=" & NumLicenza & "-" & GnCls.GeneraSnHd() & "&Ver=" & Ver.ToString() & "&Vol=" & VolPe
            End If

            If ProgrammaCespiti Then
                UrlLic = "https://software-contabile.example/StartCespiti.html"
            End If

            If ProgrammaLotti Then
                UrlLic = "https://software-contabile.example/StartLotti.html"
            End If

            myLogger.Trace("Carico licenza da " & UrlLic)
            ' Navigation failures are logged and do not stop loading.
            Wb1.Navigate(UrlLic)

        Catch ex As Exception
            myLogger.Error(ex)
        End Try


        ' Lists licences that expire within 30 days from now. An empty result shows no message.
        Dim MsgLic As String = GnCls.LicenzeScadenza(DateAdd(DateInterval.Day, 30, Now))
        If Not MsgLic = "" Then
            MskBox.ShowInformation("Licenze in scadenza:" & vbCrLf & MsgLic, "Licenze TalreDor")
        End If

        Enabled = True

        btApriLaDittaSelezionata.Focus()

    End Sub

    ''' <summary>
    ''' Progress from the Db connection, shown with a prefix in Label1.
    ''' </summary>
    Private Sub Db_Avanzamento(Str As String) Handles Db.Avanzamento
        Label1.Text = "Verifica Db locale: " & Str
        Label1.Refresh()
    End Sub


    ''' <summary>
    ''' Mirrors the selection into the label. Attach, detach and backup take the archive name from
    ''' that label.
    ''' </summary>
    Private Sub ListDitte_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListDitte.SelectedIndexChanged
        LblDittaSelezionata.Text = CStr(ListDitte.SelectedItems(0))
    End Sub

    Private Sub chiudi_Click(sender As System.Object, e As System.EventArgs) Handles chiudi.Click
        Close()
    End Sub

    Private Sub LeggiContratto_Click(sender As System.Object, e As System.EventArgs) Handles LeggiContratto.Click
        GeneralCls.VisitaUrl("http://manuale.software-contabile.example/manuale/InfoLic.aspx")
    End Sub

    Private Sub sito_Click(sender As System.Object, e As System.EventArgs) Handles sito.Click
        Using GnCls As New GeneralCls
            If ProgrammaCespiti Or ProgrammaLotti Then
                If ProgrammaCespiti Then
                    GeneralCls.VisitaUrl("https://software-contabile.example/Programma%20cespiti")
                End If
                If ProgrammaLotti Then
                    GeneralCls.VisitaUrl("https://software-contabile.example/Programma%20lotti")
                End If
            Else
                GeneralCls.VisitaUrl("http://www.software-contabile.example")
            End If

        End Using
    End Sub

    Private Sub GetAcrobatReader_Click(sender As System.Object, e As System.EventArgs) Handles GetAcrobatReader.Click
        Utility.Util.ApriConSistema("https://get.adobe.com/it/reader/")
    End Sub

    Private Sub Help_Click(sender As System.Object, e As System.EventArgs) Handles Help.Click
        Dim URL As String = ""
        If ProgrammaCespiti Or ProgrammaLotti Then
            If ProgrammaCespiti Then
                URL = "http://manuale.software-contabile.example/Manuale/zCespiti-McHelp.aspx"
            End If
            If ProgrammaLotti Then
                URL = "http://manuale.software-contabile.example/Manuale/zLotti-McHelp.aspx"
            End If
        Else
            URL = "http://manuale.software-contabile.example/manuale/default.aspx"
        End If
        GeneralCls.VisitaUrl(URL)


    End Sub

    Private Sub VideoCorso_Click(sender As System.Object, e As System.EventArgs) Handles VideoCorso.Click
        Dim myProcess As New Process()
        myProcess.StartInfo.UseShellExecute = True
        myProcess.StartInfo.FileName = "http://www.software-contabile.example/VideoCorsi"
        Utility.Util.ApriConSistema(myProcess.StartInfo.FileName)
    End Sub

    ''' <summary>
    ''' Compares the published version with Ver and offers to run the updater. Msg decides whether a
    ''' connection failure is reported.
    ''' </summary>
    Private Sub VerificaNuovaVersione(Optional Msg As Boolean = True)
        Try

            Dim GnCls As New GeneralCls
            Dim Licenza As String = GnCls.LicenzaLegge(GeneralCls.TipiLic.Standard, False)
            ' With the internal licence there is nothing to update, so the update and purchase
            ' controls are hidden.
            If Licenza = "<LICENZA-INTERNA>" Then
                'non c'e' niente da aggiornare
                Aggiorna.Visible = False
                Acquista.Visible = False
                Exit Sub
            End If

            Dim Vol As String = GetSetting("TalreDor", "ArcDoc", "VolPe", "")

            ' The server must answer "SI" for this licence number. Any other answer ends the check
            ' silently.
            If ("http://www.software-contabile.example/Aggiornamenti/updateSQL.aspx?NLicenza=" & Licenza).Get() <> "SI" Then

                Exit Sub
            End If


            ' Published version text. Each variant reads its own file instead.
            Dim VerWb1 As String = "http://www.download-contabile.example/download/TalreDorSQL/versione.txt".Get()

            If ProgrammaCespiti Then
                VerWb1 = "http://www.download-contabile.example/download/TalreDorSQL/versioneCespiti.txt".Get()
            End If

            If ProgrammaLotti Then
                VerWb1 = "http://www.download-contabile.example/download/TalreDorSQL/versioneLotti.txt".Get()
            End If


            Dim Vera = VerWb1.Split(".")
            Dim V1, V2, V3, V4, NumWb1, NumVer As Integer
            V1 = Vera(0)
            V2 = Vera(1)
            V3 = Vera(2)
            V4 = Vera(3)
            NumWb1 = (V1 * 1000000) + (V2 * 10000) + (V3 * 100) + V4

            ' The same encoding is applied to Ver. The ordering holds only while minor, build and
            ' revision stay below 100.
            NumVer = (Ver.Major * 1000000) + (Ver.Minor * 10000) + (Ver.Build * 100) + Ver.Revision

            If NumWb1 > NumVer Then
                If MsgBox("E' disponibile una nuova versione di TalreDor" & vbCrLf &
                              "Scarico la nuova versione?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Aggiorna_Click launches the updater and then closes this form.
                    Aggiorna_Click(Nothing, Nothing)
                End If
            End If


        Catch ex As Exception
            'non riesce a connettersi
            If Msg Then
                Mskbox.ShowInformation("Impossibile leggere l'ultima verione disponibile su: http://www.software-contabile.example" & vbCrLf &
                               "riprovare più tardi", "")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Starts update.exe from the program folder with the licence number and the encoded current
    ''' version, then closes the form.
    ''' </summary>
    Private Sub Aggiorna_Click(sender As System.Object, e As System.EventArgs) Handles Aggiorna.Click
        Try
            Dim GnCls As New GeneralCls
            Dim Licenza As String = GnCls.LicenzaLegge(GeneralCls.TipiLic.Standard, False)
            If Licenza = "<LICENZA-INTERNA>" Then
                'non c'e' niente da aggiornare
                Exit Sub
            End If

            Dim CurVersion As Integer = (Ver.Major * 1000000) + (Ver.Minor * 10000) + (Ver.Build * 100) + Ver.Revision
            Dim p As New ProcessStartInfo
            If ProgrammaCespiti Or ProgrammaLotti Then
                If ProgrammaCespiti Then
                    p.FileName = My.Application.Info.DirectoryPath & "\update.exe"
                    ' The variant prefix is joined to the licence with no space. For example, the
                    ' arguments become "CESPITI<licence> 3021507".
                    p.Arguments = "CESPITI" & Licenza & " " & CurVersion.ToString
                    Process.Start(p)
                End If

                If ProgrammaLotti Then
                    p.FileName = My.Application.Info.DirectoryPath & "\update.exe"
                    p.Arguments = "LOTTI" & Licenza & " " & CurVersion.ToString
                    Process.Start(p)
                End If
            Else
                p.FileName = My.Application.Info.DirectoryPath & "\update.exe"
                p.Arguments = Licenza & " " & CurVersion.ToString
                Process.Start(p)

            End If


        Catch ex As Exception
            'non riesce a connettersi
            Mskbox.ShowInformation("Impossibile trovare " & My.Application.Info.DirectoryPath & "\update.exe", "")
        End Try
        ' Reached after the launch or after the error message. The internal-licence Exit Sub skips
        ' it, so in that case the form stays open.
        Me.Close()
    End Sub


    Private Sub ListDitte_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles ListDitte.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' IndexFromPoint returns -1 when no item is under the pointer, and then no menu is
            ' shown.
            Dim SelIndex As Integer = ListDitte.IndexFromPoint(New Point(e.X, e.Y))
            If SelIndex <> -1 Then
                ListDitte.SelectedIndex = SelIndex
                ' The check matches "dittaesempio" anywhere in the name, in any letter case.
                Dim Esempio As Boolean = ListDitte.SelectedItem.ToString.ToLower.Contains("dittaesempio")
                MenuScollegaDataBase.Visible = Not Esempio
                MenuCollegaDatabase.Visible = Not Esempio
                MenuConrfrDB.Visible = Not Esempio

                MenuAggiornaDittaEsempioMpu.Visible = Esempio
                If Esempio Then
                    Dim g As New GeneralCls
                    ' The item is enabled only where DaNoi is false, which matches the guard in
                    ' its click handler.
                    MenuAggiornaDittaEsempioMpu.Enabled = Not g.DaNoi

                End If

                MenuDxSuDitta.Show(ListDitte, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub MenuScollegaDataBase_Click(sender As System.Object, e As System.EventArgs) Handles MenuScollegaDataBase.Click
        ' Does nothing without a selection, and never detaches the sample archive.
        If LblDittaSelezionata.Text = "" Or LblDittaSelezionata.Text.ToUpper = "DITTAESEMPIO" Then Exit Sub

        Try


            Using SqlConn As New SqlClient.SqlConnection
            Dim sCon As String

            sCon = DbDitta.DB
            SqlConn.ConnectionString = sCon


            SqlConn.Open()


            ' The database name is passed as a parameter rather than pasted into the SQL text.
            Dim Mycommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("EXEC master.dbo.sp_detach_db @dbname = @NomeDb", SqlConn)
            Mycommand.Parameters.AddWithValue("@NomeDb", LblDittaSelezionata.Text & ".DIT")
            Mycommand.ExecuteNonQuery()
            SqlConn.Close()
            End Using

            Dim g As New GeneralCls
            ' Where DaNoi is true, the data and log files are also deleted once the database is
            ' detached.
            If g.DaNoi Then
                File.Delete(DirArchivi & "\" & LblDittaSelezionata.Text & ".DIT\JalroRen.mdf")
                File.Delete(DirArchivi & "\" & LblDittaSelezionata.Text & ".DIT\JalroRen.ldf")
            End If

            Mskbox.ShowInformation("Database " & LblDittaSelezionata.Text & "  scollegato", "")
        Catch ex As Exception
            Mskbox.ShowExclamation(ex.Message)
        End Try
    End Sub

    Private Sub MenuCollegaDatabase_Click(sender As System.Object, e As System.EventArgs) Handles MenuCollegaDatabase.Click
        If LblDittaSelezionata.Text = "" Or LblDittaSelezionata.Text.ToUpper = "DITTAESEMPIO" Then Exit Sub

        Try
            Using SqlConn As New SqlClient.SqlConnection
            Dim sCon As String

            sCon = DbDitta.DB
            SqlConn.ConnectionString = sCon


            SqlConn.Open()

            ' The attach expects the files at <DirArchivi>\<name>.DIT\JalroRen.mdf and .ldf, the
            ' same layout used when an archive is opened.
            Dim StrCmd = "CREATE DATABASE [" & SqlNome(LblDittaSelezionata.Text) & ".DIT] ON" _
                  & "(FILENAME = N'" & SqlTesto(DirArchivi) & "\" & SqlTesto(LblDittaSelezionata.Text) & ".DIT\JalroRen.mdf' ),(FILENAME = N'" & SqlTesto(DirArchivi) & "\" & SqlTesto(LblDittaSelezionata.Text) & ".DIT\JalroRen.ldf' )" _
                  & "FOR ATTACH"

            Dim Mycommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(StrCmd, SqlConn)


            Mycommand.ExecuteNonQuery()
            SqlConn.Close()
            End Using

            Mskbox.ShowInformation("Database " & LblDittaSelezionata.Text & "  collegato", "")
        Catch ex As Exception
            Mskbox.ShowExclamation(ex.Message)
        End Try

    End Sub

    Private Sub MenuConrfrDB_Click(sender As System.Object, e As System.EventArgs) Handles MenuConrfrDB.Click
        MsgBox("Aggiorno archivio: " + ListDitte.SelectedItem)

        Dim puoiEseguire As Boolean = False
        ' A user without administrator rights is asked to confirm, with No as the default button.
        If Not Utility.Util.isAdmin() Then
            Dim messaggioWarning As String = "L'utente " & Environment.UserName &
                " non ha i permessi amministrativi necessari per l'operazione. Vuoi comunque continuare ?"

            If MsgBox(messaggioWarning, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                myLogger.Debug("L'Utente[" & Environment.UserName & "] decide di fare l'aggiornamento archivi per l'azienda [" & ListDitte.SelectedItem.ToString & "] pur NON ESSENDO un amministratore")
                puoiEseguire = True
            End If
        Else
            puoiEseguire = True
        End If

        ' Passing "<name>.DIT" limits the update to that one database.
        If puoiEseguire Then EsegueConfrDb(ListDitte.SelectedItem + ".DIT")

    End Sub

    Private Sub MenuAggiornaDittaEsempioMpu_Click(sender As System.Object, e As System.EventArgs) Handles MenuAggiornaDittaEsempioMpu.Click
        Dim g As New GeneralCls
        ' Runs only where DaNoi is false, matching how the menu item is enabled.
        If g.DaNoi Then Exit Sub

        If MsgBox("Conferma Aggiornamento DittaEsempio + Mpu", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Label8.Text = ""
        ' Shows the wait panel at a fixed spot and disables the form during the restore.
        PanelAttendere.Top = 132
        PanelAttendere.Left = 220
        PanelAttendere.Visible = True
        PanelAttendere.Refresh()
        Enabled = False

        Try
            RipristinaDittaEsempioEMpu()
            Mskbox.ShowInformation("Aggiornamento DittaEsempio + Mpu eseguito", "")

        Catch ex As Exception
            Mskbox.ShowExclamation(ex.Message)
            Exit Sub
        Finally
            PanelAttendere.Visible = False
            Enabled = True
        End Try
    End Sub

    Private Sub BtnBackup_Click(sender As System.Object, e As System.EventArgs) Handles BtnBackup.Click
        Dim GnCls As New GeneralCls
        If Not GnCls.DaNoiCloud() Then
            ' CopiaRipristina receives the name shown in LblDittaSelezionata, which may be empty
            ' when nothing has been selected.
            GnCls.CopiaRipristina(LblDittaSelezionata.Text)
        Else
            MsgBox("Le funzioni di backup sono disabilitate per la versione in CLOUD.")
            Exit Sub
        End If


    End Sub

    Private Sub TalreDorinRete_Click(sender As System.Object, e As System.EventArgs) Handles TalreDorinRete.Click
        Dim g As New GeneralCls
        If Not g.DaNoiCloud() Then
            Using win As New ConfrDb.InstallaInRete
                win.DirTi = DirArchivi
                win.ShowDialog()
                ' When the dialog reports that it performed its operation, the whole process ends
                ' with exit code 1.
                If win.ExitWithOperation Then
                    Environment.Exit(1)
                End If
            End Using
        Else
            MsgBox("Le funzioni di Server/client sono disabilitate per la versione in CLOUD.")
            Exit Sub
        End If


    End Sub

    Private Sub Wb1_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Wb1.DocumentCompleted
        ' Reloads the page completely every time a document finishes loading.
        Wb1.Refresh(WebBrowserRefreshOption.Completely)
    End Sub

    ''' <summary>
    ''' Adds an Allow FullControl rule for "everyone" to the folder and always returns True.
    ''' Exceptions from reading or writing the access rules propagate to the caller.
    ''' </summary>
    Private Function GrantAccess(fullPath As String) As Boolean
        Dim dInfo As DirectoryInfo = New DirectoryInfo(fullPath)
        Dim dSecurity As System.Security.AccessControl.DirectorySecurity = dInfo.GetAccessControl()
        ' ObjectInherit and ContainerInherit with NoPropagateInherit apply the rule to the folder
        ' and its direct children only, not to deeper levels.
        dSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule("everyone", System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ObjectInherit Or System.Security.AccessControl.InheritanceFlags.ContainerInherit, System.Security.AccessControl.PropagationFlags.NoPropagateInherit, System.Security.AccessControl.AccessControlType.Allow))
        dInfo.SetAccessControl(dSecurity)
        Return True
    End Function


    ''' <summary>
    ''' Where DaNoi is true, refreshes the sample archive from zzDittaMagazzino.DIT, shrinks the
    ''' sample and MPU databases, and writes the backup files that RipristinaDittaEsempioEMpu
    ''' restores from.
    ''' </summary>
    Private Sub BtnBackupNuovaVersione_Click(sender As System.Object, e As System.EventArgs) Handles BtnBackupNuovaVersione.Click
        ' faccio il backup di zzDittaMagazzino.DIT

        Dim g As New GeneralCls
        If Not g.DaNoi Then Exit Sub

        Dim StrNomeDitta As String = "zzDittaMagazzino.DIT"
        Dim ArchiviEsistenti As List(Of String) = Utility.Util.DatabasesInMaster()
        Dim StrCmd As String
        ' Find returns Nothing when no name matches exactly.
        If IsNothing(ArchiviEsistenti.Find(Function(x As String) x = StrNomeDitta)) Then
            MskBox.ShowInformation("La ditta " & StrNomeDitta & " non esiste negli archivi")
            Exit Sub
        End If

        Dim En As Mengine = New Mengine
        Dim Db As Mdb = New Mdb
        'aggiorno la ditta di esempio
        StrCmd = "DittaEsempio"

        ' DbDitta is repointed to the sample archive, and these values stay set after this method
        ' ends.
        DbDitta.DirDittaCorrente = DirArchivi & "\" & StrCmd & ".DIT"
        DbDitta.DirArcDoc = DirArchivi & "\" & StrCmd & ".ArcDoc"

        StrCmd = DbDitta.DB & ";initial catalog=" & StrCmd & ".DIT"

        DbDitta.StrConn = StrCmd
        Db.Open(En, DbDitta.StrConn)


        Dim VerDB1 As String = g.ReadINIfile(Db, "General", "Ver", "")
        VerDBa = VerDB1.Split(".")
        VerDB = New Version(VerDBa(0), VerDBa(1), VerDBa(2), VerDBa(3))
        Db.mClose()

        Label1.Visible = True
        ' The comparer receives the sample's current version and the name of the source archive.
        Confr.ConfrontaUnaDitta(StrCmd, DirArchivi, VerDB, StrNomeDitta)

        ' modifico la versione di dittaesempio
        Db.Open(En, DbDitta.StrConn.Replace("DittaEsempio.DIT",
                                            StrNomeDitta))

        ' The version stamp is copied from the source archive so that the sample records the same
        ' version.
        Dim StrVersione As String = g.ReadINIfile(Db, "General", "Ver", "")
        Db.mClose()

        Db.Open(En, DbDitta.StrConn)
        g.WriteINIfile(Db, "General", "Ver", StrVersione)
        Db.mClose()

        Label1.Visible = False
        MskBox.ShowInformation("Aggiornato DittaEsempio da " & StrNomeDitta)
        ' comprimo (shrink) DittaEsempio.DIT   e   MPU
        Db.Open(En, DbDitta.DB)

        ' Shrinks the sample and MPU databases so that the backups taken below are smaller.
        Db.Execute("USE [DittaEsempio.DIT]
DBCC SHRINKDATABASE(N'DittaEsempio.DIT')

")
        Db.Execute("USE [DittaEsempio.DIT]
DBCC SHRINKFILE(N'JalroRen' , 0, TRUNCATEONLY)

")
        Db.Execute("USE [MPU]
DBCC SHRINKDATABASE(N'MPU')

")
        Db.Execute("USE [MPU]
DBCC SHRINKFILE(N'MPU' , 0, TRUNCATEONLY)

")
        Db.mClose()

        ' ora eseguo il backup dei due archivi
        DbDitta.DirDittaCorrente = DirArchivi & "\DittaEsempio.DIT"

        DbDitta.StrConn = DbDitta.DB & ";initial catalog=DittaEsempio.DIT"

        Db.Open(En, DbDitta.StrConn)

        ' INIT overwrites backup.bak and backupMPU.bak, the exact files that
        ' RipristinaDittaEsempioEMpu restores.
        StrCmd = "BACKUP DATABASE [" & "DittaEsempio.DIT" & "] To " _
                                     & " DISK = N'" & SqlTesto(DirArchivi) & "\DittaEsempio.DIT\backup.bak' WITH NOFORMAT, INIT, " _
                                     & " NAME = N'" & "DittaEsempio.DIT" & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD, " _
                                     & " STATS = 10"

        Db.Execute(StrCmd)

        StrCmd = "BACKUP DATABASE [" & "MPU" & "] To " _
                                     & " DISK = N'" & SqlTesto(DirArchivi) & "\TalreDor\backupMPU.bak' WITH NOFORMAT, INIT, " _
                                     & " NAME = N'" & "MPU" & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD, " _
                                     & " STATS = 10"

        Db.Execute(StrCmd)



        Db.mClose()

        MskBox.ShowInformation("Backup eseguito")
    End Sub

    ''' <summary>
    ''' Where DaNoi is false, first restores the sample and MPU databases. It then backs up every
    ''' attached "*.DIT" archive except the sample, or only SoloDitta when given, runs the comparer
    ''' on each, and stamps each with Ver.
    ''' </summary>
    Private Sub EsegueConfrDb(Optional ByVal SoloDitta As String = "")
        Dim sMng As String
        ' A request for the sample archive alone does nothing, since the sample is refreshed only
        ' by restore.
        If SoloDitta = "DittaEsempio.DIT" Then
            Exit Sub
        End If


        Label8.Text = ""
        PanelAttendere.Top = 132
        PanelAttendere.Left = 220
        PanelAttendere.Visible = True
        PanelAttendere.Refresh()
        Enabled = False

        Dim StrCmd As String = ""
        Dim g As New GeneralCls
        ' When DaNoi is false, the sample and MPU databases are restored before any archive is
        ' updated.
        If Not g.DaNoi Then
            RipristinaDittaEsempioEMpu()
        End If


        ' Where DaNoi is true, archives are updated only when a single archive is named.
        If Not g.DaNoi Or SoloDitta <> "" Then

            StrCmd = "SELECT name FROM master.dbo.sysdatabases where Name like '%.DIT' "
            If SoloDitta <> "" Then
                StrCmd = StrCmd & " and name='" & SqlTesto(SoloDitta) & "'"
            End If

            '*********************************************************
            Dim trovata As Boolean = False

            Using cp1x As New SQLServer(DbDitta.DB)

                Dim x = cp1x.executeQuery(StrCmd).ConvertToList()

                For Each sMng In x
                    trovata = True

                    Dim db1 As String = DbDitta.DB & ";Initial Catalog=" & sMng

                    If InStr(db1.ToUpper, "DITTAESEMPIO.DIT") = 0 Then
                        ' The backup name ends in "ConftDb.bak", so it does not overwrite the
                        ' daily backup that is taken when a company is opened.
                        StrCmd = "BACKUP DATABASE " _
                                          & "[" & SqlNome(sMng) & "] TO  DISK = N'" & SqlTesto(DirArchivi) & "\" & SqlTesto(sMng) & "\backup " & Format(Now, "dd-MM-yy") & "ConftDb.bak' WITH FORMAT, INIT,  NAME = N'" & SqlTesto(sMng) & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10"

                        cp1x.executeNonQueryWT(StrCmd)


                        ' Passes the form's VerDB, last set when the version of the sample or of
                        ' an opened archive was read.
                        Confr.ConfrontaUnaDitta(db1, DirArchivi, VerDB)


                        Label1.Visible = False
                        ' aggiorno la versione della ditta
                        Dim cd As String = Database.Database_INIT.connectionstring
                        Database.Database_INIT.connectionstring = db1
                        Database.Database_INIFILE.writeValue("General", "Ver", Ver.ToStringVer(), Nothing)
                        Database.Database_INIT.connectionstring = cd


                    End If
                Next
            End Using

            ' Reports a named archive that no attached database matched.
            If SoloDitta <> "" Then
                If Not trovata Then
                    MsgBox("la ditta " & SoloDitta & " non esiste sul database", MsgBoxStyle.Information)
                End If
            End If

        End If

        PanelAttendere.Visible = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Replaces the sample archive and MPU with their backup files. Outside the cloud, the backups
    ''' are first copied from the program folder.
    ''' </summary>
    Private Sub RipristinaDittaEsempioEMpu()
        Dim g As New GeneralCls
        If Not g.DaNoiCloud() Then
            ' The copies overwrite the backup files that BtnBackupNuovaVersione_Click may have
            ' written.
            FileCopy(My.Application.Info.DirectoryPath & "\Backup.bak", DirArchivi & "\DittaEsempio.DIT\Backup.bak")
            FileCopy(My.Application.Info.DirectoryPath & "\IntestazioneDocumenti.jpg", DirArchivi & "\DittaEsempio.DIT\IntestazioneDocumenti.jpg")
            FileCopy(My.Application.Info.DirectoryPath & "\BackupMPU.bak", DirArchivi & "\TalreDor\BackupMPU.bak")
        End If

        Using cp1 As New SQLServer(DbDitta.DB)
            ' Restore dittaesempio
            Dim DittaE As String = "DittaEsempio.DIT"
            ' Single-user mode with ROLLBACK IMMEDIATE drops other connections so that RESTORE
            ' with REPLACE gets exclusive use.
            Dim StrCmd = "ALTER DATABASE [" & DittaE & "] Set SINGLE_USER With ROLLBACK IMMEDIATE"

            cp1.executeNonQueryWT(StrCmd)

            ' The logical file names JalroRen and JalroRen_log must match the ones stored in the
            ' backup, or the MOVE clauses fail.
            StrCmd = "RESTORE DATABASE [" & DittaE & "] FROM  DISK = N'" & SqlTesto(DirArchivi) & "\" & DittaE & "\backup.bak' WITH FILE = 1, REPLACE,  MOVE N'JalroRen' TO N'" & SqlTesto(DirArchivi) & "\" & DittaE & "\JalroRen.mdf',  MOVE N'JalroRen_log' TO N'" & SqlTesto(DirArchivi) & "\" & DittaE & "\JalroRen.ldf',  NOUNLOAD,  STATS = 5"
            cp1.executeNonQueryWT(StrCmd)


            StrCmd = "ALTER DATABASE [" & DittaE & "] SET MULTI_USER WITH ROLLBACK IMMEDIATE"
            cp1.executeNonQueryWT(StrCmd)


            ' Restore MPU
            DittaE = "MPU"

            ' MPU is restored with its own logical file names, MPU and MPU_log, and without being
            ' set to single-user first.
            StrCmd = "RESTORE DATABASE " & "[" & DittaE & "] FROM  DISK = N'" & SqlTesto(DirArchivi) & "\TalreDor\backupMPU.bak' WITH FILE = 1, REPLACE,  MOVE N'MPU' TO N'" & SqlTesto(DirArchivi) & "\TalreDor\MPU.mdf',  MOVE N'MPU_log' TO N'" & SqlTesto(DirArchivi) & "\TalreDor\MPU.ldf',  NOUNLOAD,  STATS = 5"

            cp1.executeNonQueryWT(StrCmd)


            StrCmd = "ALTER DATABASE [" & DittaE & "] SET MULTI_USER WITH ROLLBACK IMMEDIATE"

            cp1.executeNonQueryWT(StrCmd)
        End Using

    End Sub

    ''' <summary>
    ''' Loops interval + 1 times, sleeping 100 ms each time and pumping messages. Wait(10) takes
    ''' about 1.1 s plus the time spent in DoEvents.
    ''' </summary>
    Private Sub Wait(interval As Integer)

        For ctr As Integer = 0 To interval
            ' Sets the wait time in 100 ms
            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents() ' Try to call DoEvent
        Next

    End Sub

    ''' <summary>
    ''' Hides the splash form and clears TopMost so other windows can come in front.
    ''' </summary>
    Private Sub SelezioneDitta_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        ' Tolgo il splash screen
        If Not IsNothing(frmSplash) Then
            frmSplash.Hide()

        End If

        TopMost = False


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Opens the registration page for the variant in use, or the general one.
    ''' </summary>
    Private Sub Acquista_Click(sender As System.Object, e As System.EventArgs) Handles Acquista.Click
        Dim URL As String = ""
        If ProgrammaCespiti Or ProgrammaLotti Then
            If ProgrammaCespiti Then
                URL = "https://software-contabile.example/contabilita/cespiti/Registrati"
            End If
            If ProgrammaLotti Then
                URL = "https://software-contabile.example/contabilita/lotti/Registrati"
            End If
        Else
            URL = "https://www.software-contabile.example/Acquista/Registrazione.aspx"
        End If
        GeneralCls.VisitaUrl(URL)
    End Sub

    Private Sub LblLicenza_Click(sender As System.Object, e As System.EventArgs) Handles LblLicenza.Click

    End Sub

    ''' <summary>
    ''' Both variants use FrmLicenzeCespiti. After the dialog closes, a valid Standard or DIDATTICO
    ''' licence hides the shareware label.
    ''' </summary>
    Private Sub LblLicenze_Click(sender As System.Object, e As System.EventArgs) Handles LblLicenze.Click
        If ProgrammaCespiti Or ProgrammaLotti Then
            If ProgrammaCespiti Then

                Dim dlg As New FrmLicenzeCespiti
                dlg.ShowDialog(Me)
                Dim g As New GeneralCls

                If g.LicenzaValida(GeneralCls.TipiLic.Standard) Or g.LicenzaValida(GeneralCls.TipiLic.DIDATTICO) Then
                    LblLicenza.Visible = False
                End If
            End If
            If ProgrammaLotti Then

                Dim dlg As New FrmLicenzeCespiti
                dlg.ShowDialog(Me)
                Dim g As New GeneralCls

                If g.LicenzaValida(GeneralCls.TipiLic.Standard) Or g.LicenzaValida(GeneralCls.TipiLic.DIDATTICO) Then
                    LblLicenza.Visible = False
                    Exit Sub
                End If
            End If

        Else

            Dim dlgx As New FrmLicenze


            dlgx.ShowDialog(Me)
            Dim GnCls As New GeneralCls
            If GnCls.LicenzaValida(GeneralCls.TipiLic.Standard) Or GnCls.LicenzaValida(GeneralCls.TipiLic.DIDATTICO) Then
                LblLicenza.Visible = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' Enter opens the selected archive, as the open button does.
    ''' </summary>
    Private Sub ListDitte_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ListDitte.KeyDown
        If e.KeyCode = Keys.Enter Then
            btApriLaDittaSelezionata_Click(btApriLaDittaSelezionata, Nothing)
        End If
    End Sub

    ' testo da inserire tra apici in un comando SQL
    Private Function SqlTesto(s As String) As String
        ' Doubling single quotes keeps the text inside one SQL literal: "Bar's" becomes "Bar''s".
        ' Nothing becomes an empty string.
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    ' nome da inserire tra parentesi quadre in un comando SQL
    Private Function SqlNome(s As String) As String
        ' Doubling closing brackets keeps the name inside one bracketed SQL identifier: "A]B"
        ' becomes "A]]B".
        If s Is Nothing Then Return ""
        Return s.Replace("]", "]]")
    End Function
End Class
