' Brings a company's SQL Server database into line with a reference database, and checks at
' startup whether the archive folder and SQL Server are usable. ConfrontaUnaDitta derives the
' reference connection string from the target one and opens both into the shared DbOrig and DbDest
' connections through ApreDb. It then runs the schema steps in a fixed order; each step reads
' schema from DbOrig and writes to DbDest, so both stay open until its Finally block closes them.
' NuovaInstallazione and NuovaInstallazioneOrchestrata inspect folders, files and the server, and
' open FrmNewInstaller when something is missing. Smaller helpers send a message with the log
' attached, run programs and parse connection strings.
Imports System.Data.SqlClient
Imports Extensions
Imports WincogeXml
Imports Microsoft.Win32
Imports System.CommonExtend
Imports System.IO
Imports System.Text
Imports System.ServiceProcess
Imports System.Security.Principal
Imports System.Threading
Imports System.Linq.Expressions

''' <summary>
''' One instance serves one comparison at a time. Each ConfrontaUnaDitta call overwrites NomeDbOrig,
''' NomeDbDest and DirArchivi and opens the two connection fields again, and progress text leaves
''' the class only through the Avanzamento event.
''' </summary>
Public Class ConfrDb
    Implements IDisposable
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti
    ''' <summary>
    ''' Archive folder path. ConfrontaUnaDitta sets it from its argument, and NuovaInstallazione
    ''' sets it from the stored setting or from the dirtxt.txt file; NuovaInstallazioneOrchestrata
    ''' uses a local of the same name and leaves this field alone.
    ''' </summary>
    Private DirArchivi As String = ""
    ''' <summary>
    ''' Connection to the database being brought up to date. ApreDb opens it, and every step that
    ''' changes structure or data writes through it.
    ''' </summary>
    Private DbDest As New SqlConnection
    ''' <summary>
    ''' Connection to the reference database. The steps read tables, columns, indexes, view
    ''' definitions and fixed rows from it; EliminaTabelle also drops unresolvable tables through
    ''' its connection string.
    ''' </summary>
    Private DbOrig As New SqlConnection
    ''' <summary>
    ''' Connection string of the reference database, built by ConfrontaUnaDitta from the target
    ''' string.
    ''' </summary>
    Public NomeDbOrig As String
    Public NomeDbDest As String
    ''' <summary>
    ''' Set by the constructor from a registry value and passed on to FrmNewInstaller; the
    ''' constructor never leaves both flags True.
    ''' </summary>
    Public ProgrammaCespiti As Boolean = False
    Public ProgrammaLotti As Boolean = False
    ''' <summary>
    ''' Carries a progress description. EliminaTabelle, EliminaTabelle2 and ToglieNull also raise it
    ''' with an empty string when a loop finishes, which a listener can use to clear its display.
    ''' </summary>
    Public Event Avanzamento(L As String)
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger
    Public Shared AbilitaTracciatura As Boolean = True
    ''' <summary>
    ''' Only records that disposal happened. The SqlConnection fields are closed by
    ''' ConfrontaUnaDitta's Finally block, not here.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True

    End Sub
    ''' <summary>
    ''' Reads a string value named Menu from a fixed key under HKEY_LOCAL_MACHINE and turns it into
    ''' the two program flags. The key path names WOW6432Node explicitly, so it is read from the
    ''' 32-bit area of the registry.
    ''' </summary>
    Sub New()
        Dim LicenzaMenu As String = ""
        Dim CpChiave As String = "SOFTWARE\WOW6432Node\JalroRen Evolution\TalreDor"
        Dim CpCampo As String = "Menu"
        Dim rk As Microsoft.Win32.RegistryKey
        ' OpenSubKey returns Nothing when the key does not exist, which leads to the Else branch
        ' with both flags False.
        rk = Registry.LocalMachine.OpenSubKey(CpChiave)
        If Not rk Is Nothing Then
            LicenzaMenu = CStr(rk.GetValue(CpCampo, String.Empty))
            ' Example: a value of Lotti gives ProgrammaLotti True and ProgrammaCespiti False. An
            ' empty or unknown value, including the String.Empty default when Menu is absent,
            ' leaves both False.
            Select Case LicenzaMenu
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
        If Not rk Is Nothing Then rk.Close()
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(disposing As Boolean).
        Dispose(True)
    End Sub

    ''' <summary>
    ''' GetSetting reads the per-user Visual Basic program settings. The result is True while the
    ''' Installato entry is missing or empty, that is, until ScriviPrimaVolta has run for this user.
    ''' The installer checks use it to decide FlagSqlVisible.
    ''' </summary>
    Public Shared Function LeggiPrimaVolta() As Boolean
        Return GetSetting("TalreDor", "Impostazioni", "Installato", "") = String.Empty
    End Function
    ''' <summary>
    ''' Stores the current time, formatted by the ToStringLongStdSQL extension, in the same entry.
    ''' Any non-empty value makes LeggiPrimaVolta return False from then on.
    ''' </summary>
    Public Shared Sub ScriviPrimaVolta()
        SaveSetting("TalreDor", "Impostazioni", "Installato", Date.Now.ToStringLongStdSQL)
    End Sub

    ''' <summary>
    ''' Carries the arguments of one message from PreparaEdInviaMessaggioSuSqlServer to
    ''' InviaMessaggio, which receives the object as the thread start parameter.
    ''' </summary>
    Public Class ClasseInviaMessaggio
#Region "Public Property"

#Region "Public Property"

        Public Property Tipo As Integer = 0
        Public Property Email As String = ""
        Public Property PartitaIva As String = ""
        Public Property Messaggio As String = ""
        Public Property NomeDitta As String = ""
        Public Property Licenza As String = ""
        Public Property Versione As String = ""
        Public Property Seriale As String = ""
        ''' <summary>
        ''' Attachments sent with the message. PreparaEdInviaMessaggioSuSqlServer always supplies a
        ''' list, possibly empty, never Nothing.
        ''' </summary>
        Public Property Allegati As List(Of WEAXml) = Nothing
#End Region

#End Region
    End Class

    ''' <summary>
    ''' Prepares the message on the calling thread and sends it on a new thread, so the caller does
    ''' not wait for the web service. The log file, if it exists, is read whole and attached as
    ''' Base64 under its bare file name; if it does not exist, the attachment list is sent empty.
    ''' </summary>
    Public Shared Sub PreparaEdInviaMessaggioSuSqlServer(email As String, partitaiva As String, messaggio As String, versione As String, seriale As String)
        Dim allegati As New List(Of WEAXml)
        Dim ObjWeA As WEAXml = Nothing
        ' The log file path comes from the shared logger's configuration, so the attachment is
        ' whatever that logger is writing at the moment of the call.
        Dim FileLogger As String = mylogger.configuration.loggerFile
        If (IO.File.Exists(FileLogger)) Then
            ObjWeA = New WEAXml With {
                    .nomefile = Path.GetFileName(FileLogger),
                    .base64filecontent = Convert.ToBase64String(File.ReadAllBytes(FileLogger))
                }
            allegati.Add(ObjWeA)
        End If


        ' A thread created this way is a foreground thread, so the process does not end until the
        ' send attempt has finished.
        Dim myThread As New Threading.Thread(AddressOf InviaMessaggio)
        myThread.Name = "TalreDor_InviaMessaggio"
        ' Tipo is fixed at 0 and NomeDitta at an empty string. The licence is read through
        ' Utility.Util.FirstMLicense at the moment of the call, not on the worker thread.
        Dim objThread As New ClasseInviaMessaggio With {.Tipo = 0, .Email = email, .PartitaIva = partitaiva, .Messaggio = messaggio, .NomeDitta = "", .Licenza = Utility.Util.FirstMLicense(), .Versione = versione, .Seriale = seriale, .Allegati = allegati
         }
        myThread.Start(objThread)
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Every exception, whether from creating the client or from the
    ''' call, is caught and discarded, so a failed send shows nothing to the user and writes nothing
    ''' to the log.
    ''' </summary>
    Private Shared Sub InviaMessaggio(oggetto As ClasseInviaMessaggio)
        Try
            Using ws = New WincogeXml.WincogeWs
                ' The version reaches the service only this way, appended to the message text
                ' after a § separator, because inviaMessaggio takes no version argument.
                oggetto.Messaggio += "§" + oggetto.Versione
                ws.inviaMessaggio(oggetto.Tipo, oggetto.Email, oggetto.PartitaIva, oggetto.Messaggio, oggetto.Licenza, oggetto.Seriale, oggetto.Allegati)
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Aggiorna il database destinazione per portarlo allo standard del database origine
    ''' </summary>
    ''' <param name="DittaDaConfrontare">Database da aggiornare</param>
    ''' <remarks></remarks>
    Sub ConfrontaUnaDitta(DittaDaConfrontare As String, DirArchiviX As String, VerDittaDaConfrontare As Version, Optional DittaOriginale As String = "")
        ' The name test runs on the whole connection string in upper case. Any target string
        ' containing that name anywhere is refused with a message, before any connection is
        ' opened.
        If DittaDaConfrontare.ToUpper.Contains("ZZDITTAMAGAZZINO") Then
            MsgBox("Non si deve eseguire confrdb su ZZDITTAMAGAZZINO" & vbCrLf & "probabilmente non è stata cambiata la versione su INIFILE")
            Return

        End If
        ' Keeps everything before the Initial Catalog key and replaces the catalog. Example: in
        ' "Data Source=.\SQL;Initial Catalog=Ditta1.DIT", INITIAL is found at 19, Mid keeps the
        ' first 17 characters "Data Source=.\SQL", and the result is "Data Source=.\SQL;Initial
        ' Catalog=DittaEsempio.DIT". Exactly one character before the key is dropped. A string
        ' without INITIAL gives a negative length, and Mid throws.
        If DittaOriginale = "" Then
            NomeDbOrig = Mid(DittaDaConfrontare, 1, InStr(DittaDaConfrontare.ToUpper, "INITIAL", CompareMethod.Binary) - 2) & ";Initial Catalog=DittaEsempio.DIT"
        Else
            NomeDbOrig = Mid(DittaDaConfrontare, 1, InStr(DittaDaConfrontare.ToUpper, "INITIAL", CompareMethod.Binary) - 2) & ";Initial Catalog=" & DittaOriginale
        End If
        ' The field is overwritten by the argument, and Compatta receives it with the target
        ' string.
        DirArchivi = DirArchiviX
        NomeDbDest = DittaDaConfrontare


        ' The step order matters: tables must exist before columns are compared, indexes must be
        ' gone before columns change, and views are recreated only after the tables are final.
        Try
            ' When ApreDb fails, Err.Raise throws error 3001. The Finally block still closes both
            ' connections, and the exception reaches the caller.
            If Not ApreDb() Then
                Err.Raise(3001, "ConfrDB", "Impossibile aprire il DataBase" & vbCrLf & DittaDaConfrontare & vbCrLf & "ver " & VerDittaDaConfrontare.ToString)
            End If

            ' EliminaTabelle acts on the reference database, not on the target.
            EliminaTabelle()

            VerificaTabelle()

            ' Indexes are dropped before ConfrontaTabelle alters columns, since SQL Server refuses
            ' ALTER COLUMN on a column used by an index.
            EliminaIndici()

            ConfrontaTabelle()

            ' Fixed rows are copied while only primary keys exist. If the copied data contains
            ' duplicates, a unique index created afterwards fails and CreaIndici shows a message.
            CopiaRigheFisse()

            CreaIndici()

            ConfrontaQuery()

            ' Version updates run after indexes and views exist and before EliminaCampi, so they
            ' can still read columns that the reference no longer has.
            VariazioniInBaseAllaVersione(VerDittaDaConfrontare)

            EliminaCampi()

            ' Nulls are replaced only after every column has its final type and nullability.
            ToglieNull()

            Compatta(NomeDbDest, DirArchivi)
        Finally
            ' Closing here also covers the error raised above and any exception from a step that
            ' does not catch its own errors.
            DbOrig.Close()
            DbDest.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Questa procedura NON Funziona Direttamente dalle Application Sql2012 EXPRESS. (ma anche se elencate in interprise studio)
    ''' </summary>
    ''' <param name="Db"></param>
    '''
    Public Sub ElencaOggettiDb(Db As SqlConnection)
        ' Any exception from the schema request is caught and discarded, and the table is only
        ' kept in a local, so the method reports nothing to its caller either way.
        Try

            Dim Collezione As DataTable = Db.GetSchema(Nothing, {Nothing, Nothing, Nothing, "BASE TABLE"})

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Elimina le tabelle superflue nel Database Origine (<see cref="DbOrig"/>).
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaTabelle()
        ' The query runs in the reference database. A base table whose bare name OBJECT_ID cannot
        ' resolve, for example one outside the login's default schema, counts as not in use and is
        ' dropped.
        Dim sqlTabelleNonInUso As String = "SELECT TABLE_NAME as tb FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE='BASE TABLE' and ISNULL(OBJECT_ID(TABLE_NAME),0)=0"
        If Not IsNothing(DbOrig) AndAlso DbOrig.ConnectionString.Length > 0 Then
            Dim CnString As String = DbOrig.ConnectionString
            Using Sql = New SQLServer(CnString)
                Dim SelTabelleNonInUso = Sql.executeQuery(sqlTabelleNonInUso).ConvertToList
                ' ConvertToList turns the single-column result into names. NomeSql brackets each
                ' name, so names with spaces or closing brackets still form a valid DROP.
                For Each TabVecchia As String In SelTabelleNonInUso
                    Sql.executeNonQueryWT("DROP TABLE " & NomeSql(TabVecchia))
                    '-----------------------------------new RaiseEvent--------------------------------------
                    RaiseEvent Avanzamento("Elimina tabella " & TabVecchia)
                    '-----------------------------------end RaiseEvent--------------------------------------
                Next
                ' An empty message ends the progress sequence for this step.
                RaiseEvent Avanzamento("")
            End Using
        End If

    End Sub
    ''' <summary>
    ''' First repeats EliminaTabelle's cleanup on the reference database, building the helper from
    ''' NomeDbOrig instead of from the open connection. Then it drops from the target every base
    ''' table whose name does not appear among the reference tables.
    ''' </summary>
    Public Sub EliminaTabelle2()
        Dim sqlTabelleNonInUso As String = "SELECT TABLE_NAME as tb FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE='BASE TABLE' and ISNULL(OBJECT_ID(TABLE_NAME),0)=0"
        If Not IsNothing(DbOrig) AndAlso DbOrig.ConnectionString.Length > 0 Then
            Dim CnString As String = NomeDbOrig
            Using Sql = New SQLServer(CnString)
                Dim SelTabelleNonInUso = Sql.executeQuery(sqlTabelleNonInUso).ConvertToList
                For Each TabVecchia As String In SelTabelleNonInUso
                    Sql.executeNonQueryWT("DROP TABLE " & NomeSql(TabVecchia))
                    '-----------------------------------new RaiseEvent--------------------------------------
                    RaiseEvent Avanzamento("Elimina tabella " & TabVecchia)
                    '-----------------------------------end RaiseEvent--------------------------------------
                Next
                RaiseEvent Avanzamento("")
            End Using
        End If

        ' Both schema lists come from the already open shared connections, so ApreDb must have run
        ' first.
        Dim SelectTabelleNewDit As DataTable = DbOrig.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        Dim SelectTabelle_OldDit As DataTable = DbDest.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})

        ' Except uses the default string comparer, which is case-sensitive. A target table Clienti
        ' facing a reference table CLIENTI therefore counts as absent from the reference.
        Dim ResultTabelleNonDestinazione As IEnumerable(Of String) = (From rOld In SelectTabelle_OldDit Select rOld.Field(Of String)("TABLE_NAME")).Except(From rNew In SelectTabelleNewDit Select rNew.Field(Of String)("TABLE_NAME"))

        If ResultTabelleNonDestinazione.Count > 0 Then
            ' The Count test above guarantees that the join yields rows, which CopyToDataTable
            ' needs, since it throws on an empty sequence.
            Dim TabelleDaEliminare As DataTable = (From row In SelectTabelle_OldDit Join TbName In ResultTabelleNonDestinazione On row.Field(Of String)("TABLE_NAME") Equals TbName Select row).CopyToDataTable()
            If Not IsNothing(TabelleDaEliminare) AndAlso TabelleDaEliminare.Rows.Count > 0 Then
                Dim CnStringDest As String = NomeDbDest
                Using SqlDest = New SQLServer(CnStringDest)
                    For Each r As DataRow In TabelleDaEliminare.Rows
                        Dim NomeTabella As String = r("TABLE_NAME").ToString
                        Dim SqlDrop As String = "DROP TABLE " & NomeSql(NomeTabella)
                        ' Progress is reported only for drops that the helper reports as
                        ' successful; failed drops pass silently.
                        If SqlDest.executeNonQueryWT(SqlDrop) Then
                            '-----------------------------------new RaiseEvent--------------------------------------
                            RaiseEvent Avanzamento("Elimina tabella " & NomeTabella)
                            '-----------------------------------end RaiseEvent--------------------------------------
                        End If
                    Next
                    RaiseEvent Avanzamento("")
                End Using
            End If
        End If

    End Sub
    ''' <summary>
    ''' Crea su DbDest le tabelle presenti in DbOrig e mancanti
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VerificaTabelle()
        ' Creates in the target each reference table that it lacks, in alphabetical order of the
        ' reference names. Names beginning with SYS, in any case, are skipped here and in every
        ' later table loop.
        Dim SelectTabelleNewDit As DataTable = DbOrig.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        Dim SelectTabelle_OldDit As DataTable = DbDest.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        Dim VistaOrdinata As DataView = SelectTabelleNewDit.DefaultView
        VistaOrdinata.Sort = "TABLE_NAME"

        ' ToTable materialises the sorted view, so the loop sees the rows in name order.
        For Each rNew As DataRow In VistaOrdinata.ToTable.Rows
            If Mid(rNew("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                Dim TabExist As Boolean = False

                ' Existence is tested case-insensitively by scanning every target table, so a
                ' table that differs only in case is not created again.
                For Each r As DataRow In SelectTabelle_OldDit.Rows
                    If r.Item("TABLE_NAME").toupper = rNew.Item("TABLE_NAME").toupper Then TabExist = True
                Next
                If TabExist = False Then
                    CreaTabella(rNew.Item("TABLE_NAME"))
                End If
                '-----------------------------------new RaiseEvent--------------------------------------
                RaiseEvent Avanzamento("Verifica tabelle")
                '-----------------------------------end RaiseEvent--------------------------------------
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one CREATE TABLE statement from the reference column schema and runs it on the
    ''' target. Every table gets a clustered primary key on [ID] named PK_&lt;table&gt;, so each
    ''' reference table reaching here must have an ID column. The PK_ prefix is what EliminaIndici
    ''' and CreaIndici rely on to leave that key alone.
    ''' </summary>
    Public Sub CreaTabella(NomeTaOrig As String)
        Dim SqlCom As String = "CREATE TABLE " & NomeSql(NomeTaOrig) & "(" & vbCrLf
        ' The restriction array filters the Columns collection by table name in its third
        ' position; catalog and schema are left open.
        Dim DtCampi As DataTable = DbOrig.GetSchema("Columns", {Nothing, Nothing, NomeTaOrig})

        For Each Ro As DataRow In DtCampi.Rows
            SqlCom &= CreaSqlField(Ro, NomeTaOrig)
            SqlCom &= "," & vbCrLf
        Next
        ' Each column definition already ends with a comma, and the constraint clause closes the
        ' list, so no trailing comma needs trimming.
        SqlCom &= "Constraint " & NomeSql("PK_" & NomeTaOrig) & " PRIMARY KEY CLUSTERED ([ID] Asc)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & _
        ") ON [PRIMARY]"
        Dim Comm As New SqlClient.SqlCommand(SqlCom, DbDest)
        Comm.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Restituisce la definizione SQL di un campo a partire dalla riga dello schema
    ''' </summary>
    ''' <param name="Ro">Riga dello schema Columns</param>
    ''' <param name="NomeTaOrig">Nome della tabella</param>
    ''' <returns></returns>
    ''' <remarks>per <see cref="CreaTabella"/></remarks>
    Public Function CreaSqlField(Ro As DataRow, NomeTaOrig As String) As String
        ' Example: a row with COLUMN_NAME Descr, DATA_TYPE nvarchar, length 50 and IS_NULLABLE YES
        ' gives "[Descr] [nvarchar](50) NULL". An int column named ID that is not nullable gives
        ' "[ID] [int] IDENTITY(1,1) Not NULL ".
        Dim SqlCom As String = ""
        SqlCom &= NomeSql(Ro("COLUMN_NAME")) & " "
        SqlCom &= NomeSql(Ro("DATA_TYPE"))

        Select Case Ro("DATA_TYPE").toupper
            Case "INT", "SMALLINT", "TINYINT"
                SqlCom &= " "
                ' Only an integer column named ID becomes an identity, starting at 1 with step 1.
                ' Other integer columns get just a space.
                If Ro("COLUMN_NAME") = "ID" Then
                    SqlCom &= "IDENTITY(1,1) "
                End If
            Case "NVARCHAR"
                ' The length comes straight from the schema row's CHARACTER_MAXIMUM_LENGTH.
                SqlCom &= "(" & Ro("CHARACTER_MAXIMUM_LENGTH").ToString & ") "
            Case "DECIMAL"
                SqlCom &= "(" & Ro("NUMERIC_PRECISION").ToString & "," & Ro("NUMERIC_SCALE").ToString & ") "
            Case "DATE"
                SqlCom &= " "
            Case "DATETIME"
                SqlCom &= " "
            Case "XML"
            ' varbinary is always declared as MAX, whatever length the reference column has.
            Case "VARBINARY"
                SqlCom &= "(MAX)"
            Case Else
                ' After the message the definition is still returned, with only the bracketed type
                ' name and the nullability clause.
                MsgBox("ConfrDb: Tabella " & NomeTaOrig & " Tipo non previsto" & vbCrLf & Ro("DATA_TYPE").toupper & vbCrLf & Ro("COLUMN_NAME"))
        End Select
        ' The schema reports YES or NO. Only NO, in any case, makes the column NOT NULL.
        If Ro("IS_NULLABLE").TOUpper = "NO" Then
            SqlCom &= "Not NULL "
        Else
            SqlCom &= "NULL"
        End If
        Return SqlCom
    End Function
    ''' <summary>
    ''' Verifica la coesistenza di ogni Tabella acquisita da DbOrig rispetto a quella di DbDest
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfrontaTabelle()
        'Verifica della coesistenza di ogni Tabella acquisita da DbOrig rispetto a quella di DbDest 
        Dim SelectTabelleNewDit2 As DataTable = DbOrig.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        Dim sql As String
        Try
            ' For each reference table, each reference column is looked up in the target's column
            ' schema. A column found with any of five attributes different is altered to the
            ' reference definition, and a column not found is added. Columns that only the target
            ' has are left to EliminaCampi. A failure on one column is logged and shown, and the
            ' loop goes on; a failure outside those inner blocks ends the method after a message.
            For Each rNew As DataRow In SelectTabelleNewDit2.Rows
                '-----------------------------------new RaiseEvent--------------------------------------
                RaiseEvent Avanzamento("Confronta tabelle: " + rNew.Item("TABLE_NAME"))
                '-----------------------------------end RaiseEvent--------------------------------------
                If Mid(rNew.Item("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                    Dim dtCampi As DataTable = DbOrig.GetSchema("Columns", {Nothing, Nothing, rNew.Item("TABLE_NAME")})
                    Dim dtCampiOLD As DataTable = DbDest.GetSchema("Columns", {Nothing, Nothing, rNew.Item("TABLE_NAME")})
                    For Each rowNew As DataRow In dtCampi.Rows
                        ' Select returns the target rows whose COLUMN_NAME equals the reference
                        ' name. Exactly one match means the column exists; otherwise it is treated
                        ' as missing.
                        Dim results() As DataRow = dtCampiOLD.Select("COLUMN_NAME='" & rowNew.Item("COLUMN_NAME") & "'")
                        If results.Length = 1 Then
                            ' Attributes are compared as text, so a DBNull length on one side and
                            ' a number on the other also counts as a difference.
                            If results(0).Item("DATA_TYPE").ToString <> rowNew.Item("DATA_TYPE").ToString Or _
                            results(0).Item("IS_NULLABLE").ToString <> rowNew.Item("IS_NULLABLE").ToString Or _
                            results(0).Item("CHARACTER_MAXIMUM_LENGTH").ToString <> rowNew.Item("CHARACTER_MAXIMUM_LENGTH").ToString Or _
                            results(0).Item("NUMERIC_PRECISION").ToString <> rowNew.Item("NUMERIC_PRECISION").ToString Or _
                            results(0).Item("NUMERIC_SCALE").ToString <> rowNew.Item("NUMERIC_SCALE").ToString Then
                                Try

                                    ' Shrinking an nvarchar column would fail on longer values, so
                                    ' the target data is cut first. Example: target length 100 and
                                    ' reference 50 gives UPDATE [T] Set [C]=left([C],50), then the
                                    ' ALTER. Val of an empty string is 0, so a missing length
                                    ' never triggers the cut.
                                    If rowNew.Item("DATA_TYPE").toupper = "NVARCHAR" And (Val(results(0).Item("CHARACTER_MAXIMUM_LENGTH").ToString) > Val(rowNew.Item("CHARACTER_MAXIMUM_LENGTH").ToString)) Then
                                        sql = "Update " & NomeSql(rNew.Item("TABLE_NAME")) & " Set " & NomeSql(results(0).Item("COLUMN_NAME")) & "=left(" & NomeSql(results(0).Item("COLUMN_NAME")) & "," & rowNew.Item("CHARACTER_MAXIMUM_LENGTH").ToString & ")"
                                        Dim Comm As New SqlClient.SqlCommand(sql, DbDest)
                                        Comm.ExecuteNonQuery()
                                    End If
                                    ' The same field text used for CREATE TABLE serves as the new
                                    ' definition in ALTER COLUMN.
                                    sql = "ALTER TABLE " & NomeSql(rNew.Item("TABLE_NAME")) & " ALTER COLUMN " & vbCrLf

                                    sql &= CreaSqlField(rowNew, rNew.Item("TABLE_NAME"))

                                    Dim Comm2 As New SqlClient.SqlCommand(sql, DbDest)
                                    Comm2.ExecuteNonQuery()
                                Catch ex As Exception
                                    mylogger.Error(ex, "")
                                    MsgBox("ConfrontaTabelle: " & ex.Message + vbCrLf + "Sql: " & sql)
                                End Try
                            End If
                        Else
                            ' A missing column is added with the reference definition, including
                            ' its nullability.
                            Dim sqlAggiunta As String = "ALTER TABLE " & NomeSql(rNew.Item("TABLE_NAME")) & " ADD " & vbCrLf
                            sqlAggiunta &= CreaSqlField(rowNew, rNew.Item("TABLE_NAME"))
                            Dim Comm As New SqlClient.SqlCommand(sqlAggiunta, DbDest)
                            Try
                                Comm.ExecuteNonQuery()
                            Catch ex As Exception
                                mylogger.Error(ex, "")
                                MsgBox("ConfrontaTabelle: " & ex.Message + vbCrLf + "Sql: " & sqlAggiunta)
                            End Try
                        End If
                    Next
                End If

            Next
        Catch ex As Exception
            mylogger.Error(ex, "")
            MsgBox("ConfrDB: ConfrontaTabelle" + vbCrLf + ex.Message) : Return
        End Try
    End Sub

    ''' <summary>
    ''' Drops each target column that the reference table lacks, looking only at reference tables,
    ''' so a table present only in the target keeps all its columns. No errors are caught here, so a
    ''' failing DROP COLUMN propagates out of ConfrontaUnaDitta after its Finally block. CreaIndici
    ''' rebuilt indexes from the reference only, so none of them uses a column dropped here.
    ''' </summary>
    Sub EliminaCampi()
        Dim SelectTabelleNewDit2 As DataTable = DbOrig.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})

        For Each rNew As DataRow In SelectTabelleNewDit2.Rows
            If Mid(rNew("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                Dim dtCampiOrig As DataTable = DbOrig.GetSchema("Columns", {Nothing, Nothing, rNew("TABLE_NAME")})
                Dim dtCampiDest As DataTable = DbDest.GetSchema("Columns", {Nothing, Nothing, rNew("TABLE_NAME")})
                For Each rowOLD As DataRow In dtCampiDest.Rows
                    ' The lookup builds a filter expression from the target column name, matched
                    ' against the reference Columns schema.
                    If dtCampiOrig.Select("COLUMN_NAME='" & rowOLD("COLUMN_NAME") & "'").Length = 0 Then
                        Dim sql As String = "ALTER TABLE " & NomeSql(rNew("TABLE_NAME")) & " DROP COLUMN " & NomeSql(rowOLD("COLUMN_NAME"))
                        Dim Comm As New SqlClient.SqlCommand(sql, DbDest)
                        Comm.ExecuteNonQuery()
                    End If
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Apre i due Db di confronto in DbDestin e DbOrigin
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ApreDb() As Boolean
        ' Each connection string is first checked through the SQLServer helper's Test, and the
        ' shared connection is opened only if it passes. When the origin passes and the target
        ' fails, the method returns False with DbOrig already open, and ConfrontaUnaDitta's
        ' Finally block closes it.
        Using mySqlServer As New SQLServer(NomeDbOrig)
            If mySqlServer.Test = False Then
                MsgBox("Impossibile aprire il database origine")
                Return False
            End If
        End Using
        DbOrig.ConnectionString = NomeDbOrig
        DbOrig.Open()
        Using mySqlServer As New SQLServer(NomeDbDest)
            If mySqlServer.Test = False Then
                MsgBox("Impossibile aprire il database destinazione")
                Return False
            End If
        End Using
        DbDest.ConnectionString = NomeDbDest
        DbDest.Open()

        Return True
    End Function
    ''' <summary>
    ''' Elimino gli indici che hanno nomi diversi da Pk_
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EliminaIndici()
        'Elimino gli indici che hanno nomi diversi da Pk_
        Dim SelectTabelleOLD As DataTable = DbDest.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        ' Acts on the target only. A failing DROP INDEX is not caught, so it ends the comparison.
        For Each rOld As DataRow In SelectTabelleOLD.Rows
            If Mid(rOld("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                Dim dtIndici As DataTable = DbDest.GetSchema("IndexColumns", {Nothing, Nothing, rOld("TABLE_NAME")})
                dtIndici.DefaultView.Sort = "constraint_name"
                dtIndici = dtIndici.DefaultView.ToTable()
                Dim constrOLD As String = ""
                For Each rowIndOld As DataRow In dtIndici.Rows
                    ' IndexColumns returns one row per indexed column, sorted above by name, so
                    ' constrOLD stops a multi-column index from being dropped once per column.
                    ' Names starting with "PK_", in any case, are kept, which is why CreaTabella
                    ' names its key PK_<table>.
                    If Mid(rowIndOld("constraint_name"), 1, 3).ToUpper <> "PK_" _
                    And constrOLD <> rowIndOld("constraint_name") Then
                        Dim Comm As New SqlClient.SqlCommand("DROP INDEX " & NomeSql(rowIndOld("constraint_name")) & " ON " & NomeSql(rOld("TABLE_NAME")), DbDest)
                        Comm.ExecuteNonQuery()
                        constrOLD = rowIndOld("constraint_name")
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Crea gli indici contemplati nel DbOrig ai quali si vuole convergere.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreaIndici()
        'Creo tutti gli indici che non sono PriMary Key
        Dim SelectTabelleOLD As DataTable = DbDest.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        ' Res collects a text report of both connection strings, each CREATE statement and each
        ' error, in the order they occur.
        Dim Res As String = "CreaIndici"
        Res &= vbCrLf & "da " & DbOrig.ConnectionString
        Res &= vbCrLf & "a " & DbDest.ConnectionString
        Res &= vbCrLf
        ' Tables are listed from the target, but their indexes are read from the reference under
        ' the same name, so a table existing only in the target gets no indexes.
        For Each r As DataRow In SelectTabelleOLD.Rows
            If Mid(r.Item("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                Dim dtIndici As DataTable = DbOrig.GetSchema("IndexColumns", {Nothing, Nothing, r.Item("TABLE_NAME")})

                dtIndici.DefaultView.Sort = "TABLE_NAME,constraint_name"
                dtIndici = dtIndici.DefaultView.ToTable()
                Res &= vbCrLf & vbCrLf & "-----" & r.Item("TABLE_NAME") & " " & dtIndici.Rows.Count.ToString & " indici"
                Dim constr As String = ""
                ' Example with rows sorted as IX_A(Cod), IX_A(Anno), UK_B(X). At i=0, constr
                ' becomes IX_A, and the inner loop adds [Cod] and [Anno], stopping at UK_B. The
                ' result is CREATE NONCLUSTERED INDEX [IX_A] ON [T]([Cod],[Anno]). At i=1 the name
                ' is unchanged and nothing happens; at i=2 a unique index on [X] is built.
                For i As Integer = 0 To dtIndici.Rows.Count - 1
                    If Mid(dtIndici.Rows(i).Item("constraint_name"), 1, 3).ToUpper <> "PK_" Then
                        If constr <> dtIndici.Rows(i).Item("constraint_name") Then
                            constr = dtIndici.Rows(i).Item("constraint_name")
                            Dim sqlcom As String = ""
                            ' Mid takes the first three characters, so Contains here amounts to a
                            ' prefix test for UK_ in any case. Only those indexes are created
                            ' unique.
                            If Mid(dtIndici.Rows(i).Item("constraint_name"), 1, 3).ToUpper.Contains("UK_") Then
                                sqlcom = "CREATE UNIQUE NONCLUSTERED INDEX " & NomeSql(dtIndici.Rows(i).Item("constraint_name")) & " ON " & _
                                NomeSql(r.Item("TABLE_NAME")) & "("
                            Else
                                sqlcom = "CREATE NONCLUSTERED INDEX " & NomeSql(dtIndici.Rows(i).Item("constraint_name")) & " ON " & _
                                     NomeSql(r.Item("TABLE_NAME")) & "("
                            End If

                            ' Collects the adjacent rows of the same index, which the sort on
                            ' constraint name keeps together.
                            For ii As Integer = i To dtIndici.Rows.Count - 1
                                If constr <> dtIndici.Rows(ii).Item("constraint_name") Then Exit For
                                sqlcom &= NomeSql(dtIndici.Rows(ii).Item("column_name")) & ","
                            Next
                            ' Mid drops the last comma before the closing parenthesis.
                            sqlcom = Mid(sqlcom, 1, Len(sqlcom) - 1) & ")"

                            Dim Comm As New SqlClient.SqlCommand(sqlcom, DbDest)
                            Res &= vbCrLf & sqlcom
                            Try
                                ' A failed creation is shown and recorded in Res, and the
                                ' remaining indexes are still attempted.
                                Comm.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("CreaIndici: " + vbCrLf + "sql= " & sqlcom & vbCrLf & vbCrLf & "err.=" & ex.Message)
                                Res &= vbCrLf & ex.Message
                            End Try

                        End If

                    Else
                        Res &= vbCrLf + "indice chiave primaria " & dtIndici.Rows(i).Item("constraint_name")
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Ricrea su DbDest le viste presenti su DbOrig
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ConfrontaQuery()

        ' Elimina tutte le viste esistenti su DbDest
        Dim dtViews As DataTable = DbDest.GetSchema("views")
        ' Every target view is dropped first, so views that exist only in the target disappear and
        ' recreation never meets an existing name. This loop is outside the Try below, so a
        ' failing DROP VIEW propagates.
        For Each r As DataRow In dtViews.Rows
            Dim Comm As New SqlClient.SqlCommand("DROP VIEW " & NomeSql(r.Item("TABLE_NAME")), DbDest)
            Comm.ExecuteNonQuery()
        Next


        ' Ri-crea tutte le viste esistenti su DbOrig su DbDest
        Dim dtViewsSource As DataTable = DbOrig.GetSchema("views")
        Dim str As String
        Dim viewDefinition As Object
        Try

            Dim DaRipetere As Boolean = True
            ' The views not yet created are processed again whenever one fails because an object
            ' it references does not exist yet. When a pass creates none, one more pass shows those
            ' failures and the loop ends. Other failures are shown and that view is skipped.
            Dim ViewFatte As New List(Of String)
            Dim UltimoGiro As Boolean = False
            Do While DaRipetere
                DaRipetere = False
                Dim Progresso As Boolean = False
                For Each rSource As DataRow In dtViewsSource.Rows
                    If ViewFatte.Contains(rSource.Item("TABLE_NAME").ToString) Then Continue For
                    ' OBJECT_DEFINITION returns the stored CREATE VIEW text of the reference view,
                    ' which is then run unchanged on the target. The name sits in a quoted literal
                    ' with single quotes doubled.
                    str = "SELECT OBJECT_DEFINITION (OBJECT_ID('" & rSource.Item("TABLE_NAME").ToString.Replace("'", "''") & "')) AS ObjectDefinition"
                    Dim Comm As New SqlClient.SqlCommand(str, DbOrig)
                    viewDefinition = Comm.ExecuteScalar
                    ' When no definition is found, ExecuteScalar gives DBNull, whose text is
                    ' empty. Running an empty command raises an error that the general handler
                    ' below catches, marking the view as done with a message.
                    viewDefinition = viewDefinition.ToString

                    Try
                        Dim CommSql As New SqlClient.SqlCommand(viewDefinition, DbDest)
                        CommSql.ExecuteNonQuery()
                        ViewFatte.Add(rSource.Item("TABLE_NAME").ToString)
                        Progresso = True
                    Catch ex As SqlException When ex.Number = 208 AndAlso Not UltimoGiro
                        DaRipetere = True
                    Catch ex As Exception
                        ViewFatte.Add(rSource.Item("TABLE_NAME").ToString)
                        MsgBox("ERRORE creazione query: " & rSource.Item("TABLE_NAME").ToString & vbCrLf & ex.Message)

                    End Try
                Next
                If DaRipetere AndAlso Not Progresso Then UltimoGiro = True
            Loop

        Catch ex As Exception
            mylogger.Error(ex, "")
            MsgBox("ConfrontaQuery: " & str & vbCrLf & ex.Message) : Return
        End Try

    End Sub

    ''' <summary>
    ''' Copia le righe in DbDest da DbOrg
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CopiaRigheFisse()
        ' For each reference table with a column named Fisso, the target's fixed rows are deleted
        ' and the reference's fixed rows are inserted in their place, so after each run the fixed
        ' rows match the reference. Both statements run on the target connection, and the INSERT
        ' reads the reference through a three-part name, so both databases must be on the same
        ' server.
        Dim SelectTabelleOrig As DataTable = DbOrig.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})
        For Each r As DataRow In SelectTabelleOrig.Rows
            If Mid(r("TABLE_NAME").toupper, 1, 3) <> "SYS" Then
                'cancella quella Fissa
                Dim dtCampi As DataTable = DbOrig.GetSchema("Columns", {Nothing, Nothing, r("TABLE_NAME")})

                ' The DELETE runs before the INSERT and is not caught, so its failure ends the
                ' comparison. Only an INSERT failure is shown and skipped.
                If dtCampi.Select("COLUMN_NAME='Fisso'").Length > 0 Then

                    '19.- Elimina prima riempi dopo scrivi solo il path
                    Dim Comm As New SqlClient.SqlCommand("delete from " & NomeSql(r("TABLE_NAME")) & " where FISSO=" & Val(True), DbDest)
                    Comm.ExecuteNonQuery()

                    ' Both database names come from the open connections and are bracketed, so
                    ' names such as DittaEsempio.DIT keep their dot inside one identifier.
                    Dim strsql As String = "insert into " & NomeSql(DbDest.Database) & ".dbo." & NomeSql(r("TABLE_NAME")) & vbCrLf
                    Dim elencoo As String = ""

                    ' ID is left out so that the target's identity assigns new keys. The same list
                    ' is used on both sides, which works because ConfrontaTabelle has already
                    ' added every reference column to the target.
                    For Each rr As DataRow In dtCampi.Rows
                        If rr("COLUMN_NAME").toupper <> "ID" Then elencoo &= NomeSql(rr("COLUMN_NAME")) & ","
                    Next
                    ' Mid removes the last comma. The list is never empty here, because the table
                    ' has at least the Fisso column.
                    elencoo = Mid(elencoo, 1, Len(elencoo) - 1)
                    strsql &= "(" & elencoo & ") " & vbCrLf
                    strsql &= " select " & elencoo & " from " & NomeSql(DbOrig.Database) & ".dbo." & NomeSql(r("TABLE_NAME")) & " where fisso=" & Val(True)
                    Comm = New SqlClient.SqlCommand(strsql, DbDest)
                    Try
                        Comm.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("ConfrDb.CopiaRigheFisse tabella: " & r("TABLE_NAME") & vbCrLf + vbCrLf + ex.Message)
                    End Try
                End If

                RaiseEvent Avanzamento("Copia Righe Fisse " & r("TABLE_NAME"))

            End If
        Next
    End Sub
    ''' <summary>
    ''' Elimina gli NULL dagli archivi. Gestisce l'Errore che inibisce la connessione su campi TEXT
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ToglieNull()
        '8.-Elimina gli NULL dagli archivi

        Dim SelectTabelleOLD As DataTable = DbDest.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"})

        For Each r As DataRow In SelectTabelleOLD.Rows
            If Mid(r("TABLE_NAME").toupper, 1, 3) <> "SYS" Then

                ' Pages are numbered with ROW_NUMBER over ID, which stays stable because the
                ' updates below never change ID.
                Dim StartFromRow As Long = 0

                Do
                    Dim sql As String = "select top 1000 * from (select *,ROW_NUMBER() OVER(order by ID) as XXXROW from " + NomeSql(r("TABLE_NAME")) + ") SUBQUERY where SUBQUERY.XXXROW>" & StartFromRow
                    Dim Comm As New SqlClient.SqlCommand(sql, DbDest)
                    ' The counter advances before the read. The first pass reads rows 1–1000 and
                    ' reports 1000, the second reads rows 1001–2000 and reports 2000, and an empty
                    ' page ends the table.
                    StartFromRow += 1000

                    ' Each page query may run for up to 60 seconds.
                    Comm.CommandTimeout = 60
                    Dim da As New SqlClient.SqlDataAdapter(Comm)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    If dt.Rows.Count = 0 Then
                        '-----------------------------------new RaiseEvent--------------------------------------
                        RaiseEvent Avanzamento("")
                        '-----------------------------------end RaiseEvent--------------------------------------
                        Exit Do
                    End If

                    '-----------------------------------new RaiseEvent--------------------------------------
                    RaiseEvent Avanzamento("Elimina NULL:   " & r("TABLE_NAME") & " " & StartFromRow)
                    '-----------------------------------end RaiseEvent--------------------------------------


                    For Each rt As DataRow In dt.Rows
                        For Each c As DataColumn In dt.Columns
                            ' Replacement values: Date becomes 1 January 1980, Int16, Long,
                            ' Integer and Decimal become 0, String becomes an empty string, and
                            ' Boolean becomes False.
                            If rt.Item(c.ColumnName) Is Nothing Or (rt.Item(c.ColumnName) Is DBNull.Value) Then
                                Select Case c.DataType
                                    Case GetType(Date)
                                        rt.Item(c.ColumnName) = New Date(1980, 1, 1)
                                    Case GetType(Int16), GetType(Long), GetType(Integer), GetType(Decimal)
                                        rt.Item(c.ColumnName) = 0
                                    Case GetType(String)
                                        rt.Item(c.ColumnName) = ""
                                    Case GetType(Boolean)
                                        rt.Item(c.ColumnName) = False
                                    Case Else
                                        ' A null in a column of any other type, such as Byte,
                                        ' Double or a byte array, raises error 2181. Nothing here
                                        ' catches it, so the comparison stops at that table.
                                        Err.Raise(2181, "Field", "Tipo non previsto in FIELD.value: colonna:" & c.ColumnName & " Tabella:" & r("TABLE_NAME"))
                                End Select
                            End If
                        Next
                        ' The command builder derives the UPDATE from the adapter's SELECT. Update
                        ' runs after each row and accepts the changes it sends, so each call
                        ' writes only the rows changed since the previous call.
                        Dim MyCb As New SqlClient.SqlCommandBuilder(da)
                        da.Update(dt)
                    Next

                Loop

            End If
        Next

    End Sub

    Public Sub Compatta(StrConn As String, DirArchivi As String)
        Using mySqlServer As New SQLServer(Utility.Util.MasterCs())
            ' Runs through the master connection string. The USE switches to the target, and
            ' SHRINKFILE on file 1 with TRUNCATEONLY only releases free space at the end of the
            ' file without moving pages.
            mySqlServer.executeNonQueryWT("USE " & NomeSql(DbDest.Database) & "; DBCC SHRINKFILE(1, 0, TRUNCATEONLY)")
            ' SHRINKDATABASE then shrinks the whole target. The name sits in an N'...' literal
            ' with single quotes doubled.
            mySqlServer.executeNonQueryWT("DBCC SHRINKDATABASE(N'" & DbDest.Database.Replace("'", "''") & "')")
        End Using
    End Sub

#Region "ModificheVersioni"
    ''' <summary>
    ''' Modifiche specifiche nelle versioni precedenti (Modifiche strutturali non presenti in confronto)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VariazioniInBaseAllaVersione(Ver As Version)
        If Ver <= New Version(2, 0, 1, 7) Then
            DaVers2_0_1_7()
        End If
        If Ver <= New Version(2, 0, 2, 2) Then
            DaVers2_0_2_2()
        End If
        If Ver <= New Version(2, 1, 5, 8) Then
            DaVers2_1_5_8()
        End If

    End Sub
    ''' <summary>
    ''' Restituisce le connessioni attive sui database .DIT
    ''' </summary>
    ''' <param name="CnString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConnessioniAperte(CnString As String) As DataTable

        ' Opens its own connection from the given string and counts connections per database and
        ' login in sys.sysprocesses, limited to databases whose name ends in DIT. It closes the
        ' connection before returning the filled table.
        Dim cn As New SqlConnection
        cn.ConnectionString = CnString
        cn.Open()


        Dim querySQL As String = "SELECT 
                            DB_NAME(dbid) As DBName, 
                            COUNT(dbid) As NumberOfConnections,
                            loginame as LoginName
                            FROM
                            sys.sysprocesses
                            WHERE dbid > 0 and DB_NAME(dbid) LIKE '%DIT'
                            GROUP BY dbid, loginame"
        '//when full database compatibility with SQL 2005 and previous is obligatory use dbid column 
        '//instead of db_name(dbid) as DBName

        Dim GetConnectionSQL As New SqlClient.SqlCommand(querySQL, cn)
        Dim da As New SqlClient.SqlDataAdapter(GetConnectionSQL)
        Dim dt As New DataTable
        da.Fill(dt)
        cn.Close()
        Return dt
    End Function
    ''' <summary>
    ''' Copies six invoice types by code from the sample database on the same server into the
    ''' target's TipiFatture, then fills an empty TipologiaDoc for three print kinds. A code that
    ''' the sample database lacks inserts nothing.
    ''' </summary>
    Private Sub DaVers2_0_1_7()
        Dim Sql As String = ""
        ' SqlLoc is a shared INSERT ... SELECT prefix, and each statement below only appends its
        ' own WHERE on cod. The Expr1 alias does not matter, because INSERT ... SELECT matches
        ' columns by position.
        Dim SqlLoc As String = "INSERT INTO TipiFatture"
        SqlLoc &= " (Cod, Descrizione, DescrPerFat, TipoStampa, ModelloStampa, TipologiaDoc, Riva, PrezziIvati, DecQ, DecP, CauTrasp, Trasporto, Porto, Vettore, Aspetto, Copie, Logo, Varie3, CodiceCausaleTrasporto, "
        SqlLoc &= " FileTestoEmail, OggettoEmail, Fisso, Predef, ImmagineIntestazione, StTipoNum, CFP, StScadPag, Conto,  CfpFatture, NotaVar, ContropFatture, Fatturo, DdtConPrezzi, RiferimPerFatturazione, Varie4, CS, NoVal,CodIvaFatture)"
        SqlLoc &= " Select Cod AS Expr1, Descrizione, DescrPerFat, TipoStampa, ModelloStampa, TipologiaDoc, Riva, PrezziIvati, DecQ, DecP, CauTrasp, Trasporto, Porto, Vettore, Aspetto, Copie, Logo, Varie3, "
        SqlLoc &= " CodiceCausaleTrasporto, FileTestoEmail, OggettoEmail, Fisso, Predef, ImmagineIntestazione, StTipoNum, CFP, StScadPag, Conto,  CfpFatture, NotaVar, ContropFatture, Fatturo, DdtConPrezzi,"
        SqlLoc &= " RiferimPerFatturazione, Varie4, CS, NoVal, CodIvaFatture"
        SqlLoc &= " FROM [DittaEsempio.DIT].dbo.TipiFatture"
        Sql = SqlLoc & " WHERE cod='C21'"
        Dim Comm As New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()
        Sql = SqlLoc & " WHERE cod='C31'"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()

        Sql = SqlLoc & " WHERE cod='F21'"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()
        Sql = SqlLoc & " WHERE cod='F31'"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()

        Sql = SqlLoc & " WHERE cod='C40'"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()

        Sql = SqlLoc & " WHERE cod='F40'"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()


        ' Only rows whose TipologiaDoc equals an empty string are set, so values already chosen
        ' are kept, and NULL values do not match.
        Sql = "Update TipiFatture Set TipoLogiaDoc='c-FF' where TipoStampa='Fattura' AND TipoLogiaDoc=''"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()
        Sql = "Update TipiFatture Set TipoLogiaDoc='c-FA' where TipoStampa='FatturaAcc' AND TipoLogiaDoc=''"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()
        Sql = "Update TipiFatture Set TipoLogiaDoc='c-DDT' where TipoStampa='DDT' AND TipoLogiaDoc=''"
        Comm = New SqlClient.SqlCommand(Sql, DbDest)
        Comm.ExecuteNonQuery()


    End Sub
    Private Sub DaVers2_0_2_2()
        Dim Comm As SqlClient.SqlCommand
        ' Example: a year with PERCPRORATA 100 ends with PRORATA 0 and PERCPRORATA 0, while one
        ' with 40 keeps 40 and gets PRORATA -1. The first statement runs first, so the 100 case is
        ' already 0 when the second one runs.
        Comm = New SqlClient.SqlCommand("UPDATE ANNI SET PRORATA=0,PERCPRORATA=0 WHERE PERCPRORATA=0 OR PERCPRORATA=100", DbDest)
        Comm.ExecuteNonQuery()
        Comm = New SqlClient.SqlCommand("UPDATE ANNI SET PRORATA=-1 WHERE PERCPRORATA>0 and PERCPRORATA<100", DbDest)
        Comm.ExecuteNonQuery()
        Comm = New SqlClient.SqlCommand("UPDATE RITENUTE SET SPLITPAY=-1 WHERE COD='PA22'", DbDest)
        Comm.ExecuteNonQuery()
    End Sub
    Private Sub DaVers2_1_5_8()

    End Sub

#End Region
    ''' <summary>
    ''' Verifica se e' necessaria una nuova installazione
    ''' </summary>
    ''' <returns>ritorna true nella prima installazione Confroni</returns>
    ''' <remarks></remarks>
    Public Function NuovaInstallazione() As Boolean
        ' Returns True when the caller should not go on normally: after the user chooses to stop,
        ' when the user lacks admin rights, on an unexpected error, or after the installer or
        ' network dialog was shown because something was missing. It returns False when the cloud
        ' check passes or every folder, file and server check passes.
        Dim msgwinzard As String = String.Empty

        mylogger.Debug("Verifica archivi", "")
        Dim EsegueFrmNuovaInstallazione As Boolean = False

        ' In the cloud setup a working master connection is enough, and no local checks are made.
        If GetSetting("TalreDor", "DaNoi", "Cloud", "") = "SI" Then
            If TestMasterDb() Then
                Return False
            End If
        End If
        ' Overwrites the DirArchivi field. When the stored setting is empty, dirtxt.txt under
        ' ProgramData is tried on the drive taken by LeftStr from the first two characters of
        ' getInformations(Me).Location, for example C: from C:\Prog\x.dll.
        DirArchivi = Utility.Util.DirTxtLegge()
        If DirArchivi = "" Then
            Dim dirTxtpathfile As String = LeftStr(getInformations(Me).Location, 2) & "\programdata\dirtxt.txt"
            If File.Exists(dirTxtpathfile) Then
                DirArchivi = File.ReadAllText(dirTxtpathfile)
                mylogger.Debug("Percorso archivi letto da ProgramData", "")
            End If
        End If

        mylogger.Debug("Funzione NuovaInstallazione letta cartella DirArchivi=" & DirArchivi, "")

        ' 1.- La cartella dei programmi non esiste
        ' 2.- La cartella DirArchivi e le sottocartelle non esistono
        Try
            ' An empty DirArchivi is not an existing directory, so it also leads to the installer.
            If Not IO.Directory.Exists(DirArchivi) Then
                EsegueFrmNuovaInstallazione = True
                mylogger.Debug("La cartella DirArchivi=" & DirArchivi & " non esiste.", "")
            Else
                'controlla che sia presente DittaEsempio.Dit e TalreDor
                Dim DirCartolo() = IO.Directory.GetDirectories(DirArchivi)
                If DirCartolo.Length = 0 Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Non ci sono sottocartelle in " & DirArchivi & " configurate.", "")
                Else

                    'ora verifica le cartelle dentro

                    Dim ListaSottoCart As New List(Of String)
                    ListaSottoCart.AddRange(DirCartolo)
                    ' Subfolders are matched with a case-sensitive EndsWith. Both the program
                    ' folder and DittaEsempio.DIT must be present with exactly that spelling.
                    Dim DirNonTrovata As Boolean = (ListaSottoCart.FindAll(Function(x) (x.EndsWith("TalreDor"))).Count = 0 Or ListaSottoCart.FindAll(Function(x) (x.EndsWith("DittaEsempio.DIT"))).Count = 0)

                    EsegueFrmNuovaInstallazione = DirNonTrovata
                    If EsegueFrmNuovaInstallazione Then mylogger.Debug("Non ci sono Tutte le cartelle predefinite.", "")
                End If
            End If
        Catch ex As Exception
            EsegueFrmNuovaInstallazione = True
            mylogger.Error(ex, "")
        End Try


        Try


            If Not (EsegueFrmNuovaInstallazione) Then


                ' Each missing file only sets the flag and writes a log line. All five are
                ' checked, so the log lists every missing file.
                If Not IO.File.Exists(DirArchivi + "\DittaEsempio.Dit\JalroRen.mdf") Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Il file " & DirArchivi + "\DittaEsempio.Dit\JalroRen.mdf" & " non esiste.", "")
                End If
                If Not IO.File.Exists(DirArchivi + "\DittaEsempio.Dit\JalroRen.ldf") Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Il file " & DirArchivi + "\DittaEsempio.Dit\JalroRen.ldf" & " non esiste.", "")

                End If

                If Not IO.File.Exists(DirArchivi + "\TalreDor\mpu.mdf") Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Il file " & DirArchivi + "\TalreDor\mpu.mdf" & " non esiste.", "")

                End If
                If Not IO.File.Exists(DirArchivi + "\TalreDor\mpu.ldf") Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Il file " & DirArchivi + "\TalreDor\mpu.ldf" & " non esiste.", "")
                End If
                If Not IO.File.Exists(DirArchivi + "\Db.ini") Then
                    EsegueFrmNuovaInstallazione = True
                    mylogger.Debug("Il file " & DirArchivi + "\Db.ini" & " non esiste.", "")
                End If
                Dim mycs As String

                ' The server is tested only when db.ini exists. TestMasterDb also puts any
                ' single-user database back into multi-user mode.
                If IO.File.Exists(DirArchivi & "\db.ini") Then
                    If TestMasterDb() Then
                        mycs = Utility.Util.DittaEsempioCs()
                        ' After a successful master test, the sample company's connection is
                        ' tested too. Only an exception recorded by that test leads to the
                        ' questions below.
                        Using mySqlServer = New SQLServer(mycs)
                            mySqlServer.Test()
                            If Not IsNothing(mySqlServer.SqlException) Then
                                mylogger.Error(mySqlServer.SqlException, "")

                                Dim ComputerName As String = My.Computer.Name.ToUpper
                                Dim ComputerNameSql = SQLServer.getServerNameFromConnectionString(mySqlServer.ConnectionString).ToUpper
                                Dim IsAdminB As Boolean = Utility.Util.isAdmin()

                                ' A server name different from the machine name means a remote
                                ' server. No ends the method with True, and Yes sends the flow to
                                ' the installer.
                                If ComputerName <> ComputerNameSql Then
                                    msgwinzard = String.Format("Attenzione: Il Server Sql NON è al momento raggiungibile." & vbNewLine &
                                                           "Puoi riavviare il computer e/o contattare {0} oppure Premi SI per Continuare." & vbNewLine &
                                                            "Connessione:" & vbNewLine & mySqlServer.ConnectionString,
                                                           "supporto@assistenza.example")
                                    mylogger.Debug(msgwinzard, "")
                                    Dim msstyle As MsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
                                    Dim msbres As MsgBoxResult = MsgBox(msgwinzard, msstyle, "Errore")
                                    If msbres = MsgBoxResult.No Then
                                        Return True
                                    Else
                                        EsegueFrmNuovaInstallazione = True
                                    End If
                                ElseIf ComputerName = ComputerNameSql Then

                                    msgwinzard = String.Empty
                                    ' On a local server, a user without admin rights cannot
                                    ' reinstall, so the method stops with True. An admin chooses
                                    ' between reinstalling (OK) and stopping (Cancel).
                                    If IsAdminB = False Then
                                        msgwinzard = "L'utente " & Environment.UserName & " non ha i permessi amministrativi necessari per l'installazione." + vbNewLine + "Contattare il servizio di assistenza"
                                        mylogger.Debug(msgwinzard, "")
                                        MsgBox(msgwinzard, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
                                        Return True
                                    Else
                                        Dim msstyle As MsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
                                        msgwinzard = String.Format("Attenzione: Il Server Sql NON è al momento raggiungibile." & vbNewLine &
                                                               "Premi Ok per reinstallare il servizio SqlServer oppure " & vbNewLine &
                                                                "Annulla per Terminare e contattare {0}",
                                                               "supporto@assistenza.example")
                                        mylogger.Debug(msgwinzard, "")
                                        Dim msganswer As MsgBoxResult = MsgBox(msgwinzard, msstyle, "Errore")
                                        If msganswer = MsgBoxResult.Ok Then
                                            EsegueFrmNuovaInstallazione = True
                                        Else
                                            Return True
                                        End If
                                    End If
                                End If
                            End If
                        End Using
                    Else
                        ' The master test failed: OK leads to the installer, and Cancel stops with
                        ' True.
                        Dim msstyle As MsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
                        msgwinzard = String.Format("Attenzione: Il Server Sql NON è al momento raggiungibile." & vbNewLine &
                                                       "Premi Ok per reinstallare il servizio SqlServer oppure " & vbNewLine &
                                                        "Annulla per Terminare e contattare {0}",
                                                       "supporto@assistenza.example")
                        mylogger.Debug(msgwinzard, "")
                        Dim msbres As MsgBoxResult = MsgBox(msgwinzard, msstyle, "Errore")
                        If msbres = MsgBoxResult.Ok Then
                            EsegueFrmNuovaInstallazione = True
                        Else
                            Return True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any unexpected error in the checks is shown and logged, and stops the flow with
            ' True.
            msgwinzard = "Attenzione: Si è verificato il seguente errore: " + ex.Message + ", " + "Contattare supporto@assistenza.example per risolvere l'anomalia"
            mylogger.Error(ex, "")
            MsgBox(msgwinzard, MsgBoxStyle.Critical, "Errore")
            Return True
        End Try


        If EsegueFrmNuovaInstallazione Then
            ' For a network folder, no installer is opened. The user is asked whether to run
            ' ImpostaCartella.exe from the program folder, and the method still returns True.
            If Utility.Util.IsNetworkPath(DirArchivi) Then
                msgwinzard = Utility.Util.ErroreDiRete(DirArchivi)
                Dim dr As DialogResult = MskBox.ShowQuestionYesNo(msgwinzard, "")
                If dr = DialogResult.Yes Then
                    'Avvia cartolaImposta
                    Process.Start(My.Application.Info.DirectoryPath & "\ImpostaCartella.exe")
                End If
            Else

                Using mywinzard As New FrmNewInstaller()
                    'premi Ok Installa
                    mywinzard.ProgrammaCespiti = ProgrammaCespiti
                    mywinzard.ProgrammaLotti = ProgrammaLotti
                    ' The flag is True inside this block, so the wizard always receives
                    ' SqlServerFunziona = False.
                    mywinzard.SqlServerFunziona = Not EsegueFrmNuovaInstallazione
                    ' FlagSqlVisible is set only once ScriviPrimaVolta has recorded an earlier
                    ' installation.
                    If LeggiPrimaVolta() Then
                    Else
                        mywinzard.FlagSqlVisible = True
                    End If
                    mywinzard.ShowDialog()
                End Using

            End If
        End If
        mylogger.Debug("Verifica archivi terminata", "")
        Return EsegueFrmNuovaInstallazione

    End Function

    ''' <summary>
    ''' Makes sure a Windows service is running, in three tries. If it already runs, the method
    ''' returns True at once. An admin starts it directly, waiting up to the timeout plus 2 seconds.
    ''' Otherwise, or if the direct start fails, PowerShell is run elevated to start it, and the
    ''' status is polled until the deadline. Every failure is logged and returns False.
    ''' </summary>
    Private Function EnsureSqlServiceRunning(serviceName As String, Optional timeoutSeconds As Integer = 45) As Boolean
        Try
            Using sc As New ServiceController(serviceName)
                If sc.Status = ServiceControllerStatus.Running Then
                    mylogger.Debug(String.Format("Servizio {0} già RUNNING.", serviceName), "")
                    Return True
                End If
            End Using

            If Utility.Util.isAdmin() Then
                Try
                    Using sc As New ServiceController(serviceName)
                        mylogger.Debug(String.Format("Avvio diretto del servizio {0} (Admin).", serviceName), "")
                        sc.Start()
                        ' WaitForStatus throws when the timeout passes. The catch below logs it,
                        ' and the elevated attempt follows.
                        sc.WaitForStatus(ServiceControllerStatus.Running, TimeSpan.FromSeconds(timeoutSeconds))
                        Thread.Sleep(2000)
                        Return sc.Status = ServiceControllerStatus.Running
                    End Using
                Catch ex As Exception
                    mylogger.Error(New Exception(String.Format("Avvio diretto servizio {0} fallito: {1}", serviceName, ex.Message), ex), "")
                End Try
            End If

            Try
                Dim psi As New ProcessStartInfo()
                psi.FileName = "powershell.exe"
                ' The name is placed inside a single-quoted PowerShell string with single quotes
                ' doubled, and double quotes are escaped for the command line that carries the
                ' -Command text.
                psi.Arguments = String.Format("-NoProfile -NonInteractive -Command ""Start-Service -Name '{0}'""", serviceName.Replace("'", "''").Replace("""", "\"""))
                ' The runas verb only takes effect with UseShellExecute True, and it shows the UAC
                ' prompt.
                psi.Verb = "runas"
                psi.UseShellExecute = True
                psi.WindowStyle = ProcessWindowStyle.Hidden
                mylogger.Debug(String.Format("Richiesta elevazione UAC per avviare {0} via PowerShell.", serviceName), "")
                Dim scadenza As DateTime
                Using p As Process = Process.Start(psi)
                    ' Waits for PowerShell for half the timeout, but at least 5 seconds. The
                    ' default 45 gives 45*1000\2 = 22500 ms, and a timeout of 6 gives 3000, raised
                    ' to 5000.
                    p.WaitForExit(Math.Max(5000, timeoutSeconds * 1000 \ 2))
                End Using
                ' The polling deadline starts after that wait, so the total can reach about one
                ' and a half times the timeout.
                scadenza = DateTime.UtcNow.AddSeconds(timeoutSeconds)
                Do
                    Using sc As New ServiceController(serviceName)
                        If sc.Status = ServiceControllerStatus.Running Then
                            mylogger.Debug(String.Format("Servizio {0} RUNNING dopo elevazione.", serviceName), "")
                            Return True
                        End If
                    End Using
                    Thread.Sleep(1500)
                Loop While DateTime.UtcNow < scadenza
                mylogger.Debug(String.Format("Timeout avvio servizio {0} dopo elevazione.", serviceName), "")
                Return False
            Catch wex As System.ComponentModel.Win32Exception
                ' Declining the UAC prompt makes Process.Start throw a Win32Exception, which ends
                ' here with False.
                mylogger.Error(New Exception(String.Format("Elevazione UAC rifiutata/errore per {0}: {1}", serviceName, wex.Message), wex), "")
                Return False
            Catch ex As Exception
                mylogger.Error(New Exception(String.Format("Errore elevazione UAC per {0}: {1}", serviceName, ex.Message), ex), "")
                Return False
            End Try
        Catch ex As Exception
            mylogger.Error(New Exception(String.Format("EnsureSqlServiceRunning general error: {0}", ex.Message), ex), "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Verifica se Master risponde, se SQL e' sotto stress e come eventualmente ripristinarne lo stato operativo
    ''' </summary>
    ''' <returns>
    ''' TRUE  -> Non ripartire (l'utente vuole uscire dal programma o si è verificato un errore).
    ''' FALSE -> Prosegue (anche dopo l'eventuale installazione guidata)
    ''' </returns>
    ''' <remarks></remarks>
    Public Function NuovaInstallazioneOrchestrata() As Boolean
        ' Runs the same checks as NuovaInstallazione in four stages, each skipped once an earlier
        ' one has set the flag. Unlike that method, the folder path is a local variable, Db.ini is
        ' read as a connection string and tested against master, and both required databases must
        ' be ONLINE. It returns True only when the user chooses to stop, lacks admin rights, or an
        ' error escapes stage 3's inner handlers; otherwise it returns False, even after the
        ' wizard has run.
        Dim msgwinzard As String = String.Empty
        Dim EsegueFrmNuovaInstallazione As Boolean = False
        Dim DirArchivi As String = String.Empty
        mylogger.Debug("=== START: Verifica archivi / orchestrazione installazione ===", "")

        '------- 1. Scenario Cloud: se Master risponde non fare nulla -------
        Try
            mylogger.Debug("Verifica scenario Cloud (DaNoiCloud)", "")
            ' A failure of the cloud check is only logged, and the local checks still run.
            If GetSetting("TalreDor", "DaNoi", "Cloud", "") = "SI" Then
                mylogger.Debug("Scenario Cloud → TestMasterDb()", "")
                If TestMasterDb() Then
                    mylogger.Debug("TestMasterDb=OK in Cloud → no nuova installazione (Return False).", "")
                    Return False
                End If
                mylogger.Debug("TestMasterDb=KO in Cloud → proseguo con diagnostica locale.", "")
            End If
        Catch ex As Exception
            mylogger.Error(ex, "")
        End Try

        ' ==========================================================
        ' 1. Risoluzione Percorso della cartella di rete root (DirArchivi)
        ' ==========================================================
        Try
            DirArchivi = Utility.Util.DirTxtLegge()
            If String.IsNullOrWhiteSpace(DirArchivi) Then
                ' Path.Combine joins the drive prefix with the file name, for example
                ' C:\ProgramData\dirtxt.txt. The text read is trimmed, so a trailing line break
                ' does not end up in the path.
                Dim dirTxtpathfile As String = Path.Combine(LeftStr(getInformations(Me).Location, 2) & "\ProgramData", "dirtxt.txt")
                If File.Exists(dirTxtpathfile) Then
                    DirArchivi = File.ReadAllText(dirTxtpathfile).Trim()
                    mylogger.Debug("Percorso archivi letto da ProgramData: " & DirArchivi, "")
                End If
            End If

            mylogger.Debug("DirArchivi rilevato: " & DirArchivi, "")

            If String.IsNullOrWhiteSpace(DirArchivi) Then
                mylogger.Debug("DirArchivi non impostato → orchestrazione installer (Esegue=True).", "")
                EsegueFrmNuovaInstallazione = True
            End If
        Catch ex As Exception
            mylogger.Error(ex, "")
            EsegueFrmNuovaInstallazione = True
        End Try

        ' ==========================================================
        ' 2. Controllo coerenza strutture cartelle e file fisici su disco
        ' ==========================================================
        Try
            If Not EsegueFrmNuovaInstallazione Then
                If Not IO.Directory.Exists(DirArchivi) Then
                    mylogger.Debug("La cartella DirArchivi non esiste: " & DirArchivi, "")
                    EsegueFrmNuovaInstallazione = True
                Else
                    Dim DirCartolo() = IO.Directory.GetDirectories(DirArchivi)
                    If DirCartolo Is Nothing OrElse DirCartolo.Length = 0 Then
                        mylogger.Debug("Nessuna sottocartella in DirArchivi.", "")
                        EsegueFrmNuovaInstallazione = True
                    Else
                        Dim ListaSottoCart As New List(Of String)(DirCartolo)
                        ' Here the folder names match in any case.
                        Dim DirNonTrovata As Boolean =
                    (ListaSottoCart.FindAll(Function(x) x.EndsWith("TalreDor", StringComparison.OrdinalIgnoreCase)).Count = 0 OrElse
                     ListaSottoCart.FindAll(Function(x) x.EndsWith("DittaEsempio.DIT", StringComparison.OrdinalIgnoreCase)).Count = 0)
                        If DirNonTrovata Then
                            mylogger.Debug("Cartelle predefinite mancanti (TalreDor/DittaEsempio.DIT).", "")
                            EsegueFrmNuovaInstallazione = True
                        End If
                    End If

                    ' The file checks run even when a required folder is missing, so the log also
                    ' names each missing file.
                    If Not IO.File.Exists(Path.Combine(DirArchivi, "DittaEsempio.DIT\JalroRen.mdf")) Then
                        mylogger.Debug("File mancante: DittaEsempio.DIT\JalroRen.mdf", "")
                        EsegueFrmNuovaInstallazione = True
                    End If
                    If Not IO.File.Exists(Path.Combine(DirArchivi, "DittaEsempio.DIT\JalroRen.ldf")) Then
                        mylogger.Debug("File mancante: DittaEsempio.DIT\JalroRen.ldf", "")
                        EsegueFrmNuovaInstallazione = True
                    End If
                    If Not IO.File.Exists(Path.Combine(DirArchivi, "TalreDor\MPU.mdf")) Then
                        mylogger.Debug("File mancante: TalreDor\MPU.mdf", "")
                        EsegueFrmNuovaInstallazione = True
                    End If
                    If Not IO.File.Exists(Path.Combine(DirArchivi, "TalreDor\MPU.ldf")) Then
                        mylogger.Debug("File mancante: TalreDor\MPU.ldf", "")
                        EsegueFrmNuovaInstallazione = True
                    End If
                    If Not IO.File.Exists(Path.Combine(DirArchivi, "Db.ini")) Then
                        mylogger.Debug("File mancante: Db.ini", "")
                        EsegueFrmNuovaInstallazione = True
                    End If
                End If
            End If
        Catch ex As Exception
            mylogger.Error(ex, "")
            EsegueFrmNuovaInstallazione = True
        End Try

        ' ==========================================================
        ' 3. Ogniqualvolta si riscontra Db.ini presente si tenta la diagnostica di Sql Server su Master
        '    Se ok, procede con la verifica dei database richiesti.
        '    Se non risponde, chiede all'utente come procedere.
        ' ==========================================================
        Try
            If EsegueFrmNuovaInstallazione = False Then
                Dim DbIniFile As String = Path.Combine(DirArchivi, "Db.ini")
                If File.Exists(DbIniFile) Then
                    ' The whole file, trimmed, is treated as one connection string.
                    Dim DbIniContent As String = File.ReadAllText(DbIniFile).Trim()
                    mylogger.Debug("Db.ini trovato. Avvio diagnostica SQL su master.", "")

                    ' Step 3: Prova connessione SQL su master
                    Try
                        Dim modifiedConn As String = DbIniContent
                        ' Redirects the test to master. Example: "Data Source=PC\SQL;Initial
                        ' Catalog=MPU" becomes "Data Source=PC\SQL;Database=master". A string
                        ' without a catalog gets Database=master appended, with a separator only
                        ' when it lacks a trailing semicolon.
                        If Not modifiedConn.ToLower.Contains("initial catalog=master") AndAlso Not modifiedConn.ToLower.Contains("database=master") Then
                            If modifiedConn.ToLower.Contains("initial catalog=") OrElse modifiedConn.ToLower.Contains("database=") Then
                                modifiedConn = System.Text.RegularExpressions.Regex.Replace(
                                modifiedConn,
                                "(?i)(Initial Catalog|Database)\s*=\s*[^;]+",
                                "Database=master")
                            ElseIf modifiedConn.Trim.EndsWith(";") Then
                                modifiedConn &= "Database=master;"
                            Else
                                modifiedConn &= ";Database=master;"
                            End If
                        End If
                        ' Any failure to open, including a malformed string, goes to the Catch
                        ' below, which asks the user how to proceed.
                        Using conn As New SqlClient.SqlConnection(modifiedConn)
                            conn.Open()

                            If conn.State = ConnectionState.Open Then
                                mylogger.Debug("Connessione SQL riuscita su master.", "")

                            Else
                                mylogger.Debug("Connessione SQL NON aperta su master → installer.", "")
                                EsegueFrmNuovaInstallazione = True
                            End If
                        End Using
                    Catch sqlEx As Exception
                        mylogger.Error(New Exception("Connessione SQL fallita su master: " & sqlEx.Message, sqlEx), "")

                        ' Step 3: Server Sql non raggiungibile, chiede all'utente come procedere
                        Try
                            Dim ComputerName As String = My.Computer.Name.ToUpper
                            Dim dbDataSource As String = ""
                            ' The server name is taken from the Db.ini text itself. When neither a
                            ' Data Source nor a Server key is found, dbDataSource stays empty and
                            ' the local branch with the admin check is taken.
                            Dim DataSourceMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(DbIniContent, "(?i)(Data Source|Server)\s*=\s*([^;]+)")
                            If DataSourceMatch.Success Then dbDataSource = DataSourceMatch.Groups(2).Value.Trim.ToUpper
                            Dim IsAdminB As Boolean = Utility.Util.isAdmin()
                            If dbDataSource <> "" AndAlso ComputerName <> dbDataSource Then
                                msgwinzard = String.Format("Attenzione: Il Server Sql NON è al momento raggiungibile." & vbNewLine &
                                                   "Puoi riavviare il computer e/o contattare {0} oppure Premi SI per Continuare." & vbNewLine &
                                                    "Connessione:" & vbNewLine & DbIniContent,
                                                   "supporto@assistenza.example")
                                Dim msstyle As MsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
                                Dim msbres As MsgBoxResult = MsgBox(msgwinzard, msstyle, "Errore")
                                If msbres = MsgBoxResult.No Then
                                    Return True
                                Else
                                    EsegueFrmNuovaInstallazione = True
                                End If
                            Else

                                If IsAdminB = False Then
                                    msgwinzard = "L'utente " & Environment.UserName & " non ha i permessi amministrativi necessari per l'installazione." + vbNewLine + "Contattare il servizio di assistenza"
                                    mylogger.Debug(msgwinzard, "")
                                    MsgBox(msgwinzard, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
                                    Return True
                                Else
                                    Dim msstyle As MsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
                                    msgwinzard = String.Format("Attenzione: Il Server Sql NON è al momento raggiungibile." & vbNewLine &
                                                               "Premi Ok per reinstallare il servizio SqlServer oppure " & vbNewLine &
                                                                "Annulla per Terminare e contattare {0}",
                                                               "supporto@assistenza.example")
                                    Dim msbres As MsgBoxResult = MsgBox(msgwinzard, msstyle, "Errore")
                                    If msbres = MsgBoxResult.Ok Then
                                        EsegueFrmNuovaInstallazione = True
                                    Else
                                        Return True
                                    End If
                                End If

                            End If
                        Catch ex As Exception
                            mylogger.Error(ex, "")
                            EsegueFrmNuovaInstallazione = True
                        End Try
                    End Try

                    ' Step 5: Verifica database specifici (solo su DB.ini già riparato o corretto)

                    If EsegueFrmNuovaInstallazione = False Then
                        Try
                            ' This time the Db.ini string is used with its own catalog.
                            ' Database=master is appended only when it names none, because the
                            ' query below reads sys.databases, which every catalog can see.
                            Using conn As New SqlClient.SqlConnection(If(DbIniContent.ToLower.Contains("database=") OrElse DbIniContent.ToLower.Contains("initial catalog="), DbIniContent, DbIniContent & ";Database=master;"))
                                conn.Open()

                                Dim MancantiOInstabili As New List(Of String)
                                ' Both databases must exist and be ONLINE; any other state sends
                                ' the flow to the installer.
                                Dim DatabaseRichiesti() As String = {"MPU", "DittaEsempio.DIT"}

                                For Each dbName As String In DatabaseRichiesti
                                    ' The name is passed as a parameter, so the dot in
                                    ' DittaEsempio.DIT needs no quoting.
                                    Using cmd As New SqlClient.SqlCommand("SELECT state_desc FROM sys.databases WHERE name = @db", conn)
                                        cmd.Parameters.AddWithValue("@db", dbName)
                                        Dim result = cmd.ExecuteScalar()

                                        ' No row gives Nothing, which the next test treats as a
                                        ' missing database.
                                        Dim stato As String = If(result Is Nothing OrElse result Is DBNull.Value, Nothing, Convert.ToString(result))
                                        If String.IsNullOrWhiteSpace(stato) Then
                                            mylogger.Debug("Database mancante: " & dbName, "")
                                            MancantiOInstabili.Add(dbName)
                                        ElseIf Not stato.Equals("ONLINE", StringComparison.OrdinalIgnoreCase) Then
                                            mylogger.Debug("Database non ONLINE: " & dbName & " (stato=" & stato & ")", "")
                                            MancantiOInstabili.Add(dbName)
                                        Else
                                            mylogger.Debug("Database presente e ONLINE: " & dbName, "")
                                        End If
                                    End Using
                                Next

                                If MancantiOInstabili.Count > 0 Then
                                    mylogger.Debug("Database richiesti non completi: " & String.Join(", ", MancantiOInstabili), "")
                                    EsegueFrmNuovaInstallazione = True
                                End If
                            End Using
                        Catch ex As Exception
                            mylogger.Error(New Exception("Errore durante la verifica dei database richiesti: " & ex.Message, ex), "")
                            EsegueFrmNuovaInstallazione = True
                        End Try
                    End If

                Else
                    mylogger.Debug("Db.ini non presente → orchestrazione installer (Esegue=True).", "")
                    EsegueFrmNuovaInstallazione = True
                End If
            End If
        Catch ex As Exception
            msgwinzard = "Attenzione: Si è verificato il seguente errore: " + ex.Message + ", " + "Contattare supporto@assistenza.example per risolvere l'anomalia"
            mylogger.Error(ex, "")
            MsgBox(msgwinzard, MsgBoxStyle.Critical, "Errore")
            Return True
        End Try

        ' ==========================================================
        ' 6. Avvio FrmNewInstaller se richiesto
        ' ==========================================================
        If EsegueFrmNuovaInstallazione Then
            ' The flag is True inside this block, so SqlServerFunziona is set False, and
            ' FlagSqlVisible follows the same rule as in NuovaInstallazione.
            mylogger.Debug("Trigger nuova installazione (wizard). Apro FrmNewInstaller e rientro False per non chiudere.", "")
            Try
                Using mywinzard As New FrmNewInstaller()
                    mywinzard.ProgrammaCespiti = ProgrammaCespiti
                    mywinzard.ProgrammaLotti = ProgrammaLotti
                    mywinzard.SqlServerFunziona = Not EsegueFrmNuovaInstallazione
                    If LeggiPrimaVolta() Then
                    Else
                        mywinzard.FlagSqlVisible = True
                    End If
                    mywinzard.ShowDialog()
                End Using
            Catch ex As Exception
                mylogger.Error(New Exception("Errore apertura wizard nuova installazione: " & ex.Message, ex), "")
                ' Even a failure to open the wizard returns False, so the caller carries on.
                Return False
            End Try

            mylogger.Debug("Wizard chiuso. Return False (non chiudere).", "")
            Return False
        End If

        mylogger.Debug("=== END: Verifica archivi completata. EsegueFrmNuovaInstallazione=" & EsegueFrmNuovaInstallazione.ToString() & " → Return False (non chiudere).", "")
        Return False
    End Function
    ''' <summary>
    ''' Sostituisce o aggiunge "Database=master" in qualsiasi connection string SQL.
    ''' </summary>
    Private Function ForceMaster(rawConn As String) As String
        ' SqlConnectionStringBuilder rewrites the catalog whatever key the string used. Example:
        ' "Server=X;Database=MPU" becomes a string with Initial Catalog=master. An unparsable
        ' string gets Initial Catalog=master appended only when it contains neither catalog key;
        ' otherwise it is returned unchanged.
        Try
            Dim builder As New SqlConnectionStringBuilder(rawConn)
            builder.InitialCatalog = "master"
            Return builder.ConnectionString
        Catch
            ' ConnectionString non parsabile, fallback manuale
            If rawConn.IndexOf("Initial Catalog", StringComparison.OrdinalIgnoreCase) < 0 AndAlso
           rawConn.IndexOf("Database=", StringComparison.OrdinalIgnoreCase) < 0 Then
                Return rawConn.TrimEnd(";"c) & ";Initial Catalog=master;"
            End If
            Return rawConn
        End Try
    End Function


    ''' <summary>
    ''' Estrae il DataSource/Server da un connection string.
    ''' </summary>
    Private Function ExtractDataSourceSafe(rawConn As String) As String
        Try
            Dim builder As New SqlConnectionStringBuilder(rawConn)
            Return builder.DataSource
        Catch
            ' The fallback accepts only parts with exactly one equals sign. When no Data Source or
            ' Server part is found, the whole input is returned.
            Dim parts = rawConn.Split(";"c)
            For Each part In parts
                Dim kv = part.Split("="c)
                If kv.Length = 2 Then
                    If kv(0).Trim.Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return kv(1).Trim()
                    ElseIf kv(0).Trim.Equals("Server", StringComparison.OrdinalIgnoreCase) Then
                        Return kv(1).Trim()
                    End If
                End If
            Next
            Return rawConn
        End Try
    End Function

    ''' <summary>
    ''' Determina se il servizio è locale e ne ricava il nome; fa anche sanitize della stringa.
    ''' </summary>
    Private Sub ResolveSqlServiceName(dataSource As String, ByRef isLocal As Boolean, ByRef serviceName As String)
        isLocal = False
        serviceName = Nothing

        If String.IsNullOrWhiteSpace(dataSource) Then Return

        Dim server = dataSource
        Dim instance = ""
        If dataSource.Contains("\") Then
            Dim parts = dataSource.Split("\"c)
            server = parts(0)
            If parts.Length > 1 Then instance = parts(1)
        End If

        isLocal = String.Equals(server, ".", StringComparison.OrdinalIgnoreCase) OrElse
              String.Equals(server, "(local)", StringComparison.OrdinalIgnoreCase) OrElse
              String.Equals(server, "localhost", StringComparison.OrdinalIgnoreCase) OrElse
              String.Equals(server, My.Computer.Name, StringComparison.OrdinalIgnoreCase) OrElse
              String.Equals(server, "127.0.0.1", StringComparison.OrdinalIgnoreCase)

        If Not isLocal Then
            serviceName = Nothing
            Return
        End If

        ' These follow SQL Server's service naming: the default instance runs as MSSQLSERVER, and
        ' a named instance runs as MSSQL$ followed by its name.
        If String.IsNullOrWhiteSpace(instance) OrElse instance.Equals("MSSQLSERVER", StringComparison.OrdinalIgnoreCase) Then
            serviceName = "MSSQLSERVER"
        Else
            serviceName = "MSSQL$" & instance
        End If
    End Sub
    ''' <summary>
    ''' Returns the part before the first backslash, so "PC01\SQLEXPRESS" gives PC01, and an empty
    ''' input gives an empty string.
    ''' </summary>
    Private Function GetServerNameFromDataSource(dataSource As String) As String
        If String.IsNullOrWhiteSpace(dataSource) Then Return ""
        If dataSource.Contains("\") Then
            Return dataSource.Split("\"c)(0)
        End If
        Return dataSource
    End Function

    ''' <summary>
    ''' Racchiude un nome di oggetto SQL tra parentesi quadre.
    ''' </summary>
    Private Shared Function NomeSql(Nome As Object) As String
        ' Doubling closing brackets keeps the name a single identifier. Example: Tab]X becomes
        ' [Tab]]X].
        Return "[" & CStr(Nome).Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Restituisce la connection string senza password, per il log.
    ''' </summary>
    Private Shared Function CsSenzaPassword(Cs As String) As String
        ' Used only for log lines. An unparsable string yields an empty string, so nothing of it
        ' is logged.
        Try
            Dim builder As New SqlConnectionStringBuilder(Cs)
            builder.Remove("Password")
            Return builder.ConnectionString
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Returns the result of the master connection test. When the test passes, every database in
    ''' single-user mode is switched back to multi-user. An error during those changes is logged but
    ''' does not change the result already obtained.
    ''' </summary>
    Public Function TestMasterDb() As Boolean
        Dim funzionaIlmaster As Boolean = False
        Dim mCs = Utility.Util.MasterCs
        mylogger.Debug("MasterCs=" & CsSenzaPassword(mCs), "")

        Try
            Using mySqlServer = New SQLServer(mCs)
                funzionaIlmaster = mySqlServer.Test()
                If funzionaIlmaster Then
                    ' In sys.databases, user_access 1 means SINGLE_USER.
                    Dim DbSingleUser = mySqlServer.executeQuery("SELECT name  FROM sys.databases WHERE user_access='1'").ConvertToList
                    For Each db In DbSingleUser
                        mySqlServer.executeNonQueryWT("alter database " & NomeSql(db) & " SET MULTI_USER;")
                    Next
                End If
            End Using



        Catch ex As Exception
            mylogger.Error(ex, "")
        End Try
        Return funzionaIlmaster
    End Function


    ''' <summary>
    ''' Returns the names of databases containing .DIT. It returns Nothing, not an empty list, when
    ''' the test fails or an error occurs, so callers must check for Nothing.
    ''' </summary>
    Public Function ListaDitteSulServer() As List(Of String)
        Dim mCs = Utility.Util.MasterCs
        mylogger.Debug("MasterCs=" & CsSenzaPassword(mCs), "")

        Try
            Using mySqlServer = New SQLServer(mCs)

                If mySqlServer.Test() Then Return mySqlServer.executeQuery("SELECT name  FROM sys.databases where name like '%.DIT%'").ConvertToList
            End Using
        Catch ex As Exception
            mylogger.Error(ex, "")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Esegue il file
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <param name="Argumments"></param>
    Public Function Esegue(FileName As String, Argumments As String, Optional Admin As Boolean = False) As Boolean
        ' Starts the program minimised, optionally elevated through runas, and polls about once a
        ' second until it exits. Because wait keeps the message loop running, the UI stays
        ' responsive meanwhile. The exit code is not read, so the method returns True whenever
        ' starting and waiting raise no exception.
        Try
            Dim Ps As New Process
            ' Runs the program from its own folder. A bare file name gives an empty directory, and
            ' the current one is used.
            Ps.StartInfo.WorkingDirectory = IO.Path.GetDirectoryName(FileName)
            Ps.StartInfo.FileName = FileName
            Ps.StartInfo.Arguments = Argumments
            Ps.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
            If Admin Then Ps.StartInfo.Verb = "runas"
            Ps.Start()
            wait(1000)
            Do Until Ps.HasExited = True
                wait(1000)
            Loop

            ' A fixed 2-second pause follows the exit before the process object is released.
            System.Threading.Thread.Sleep(2000)
            Ps.Close()
        Catch ex As Exception
            mylogger.Error(ex, "")
            MsgBox("Funzione ESEGUE: " & vbCrLf & FileName & " " & Argumments & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Sleeps in 450 ms steps and pumps window messages between them, so the actual wait is rounded
    ''' up. Example: 1000 gives three steps, about 1350 ms.
    ''' </summary>
    Private Sub wait(ByVal interval As Integer)
        Dim sw As Stopwatch = New Stopwatch()
        sw.Start()
        Do While sw.ElapsedMilliseconds < interval
            Thread.Sleep(450)
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub

End Class
