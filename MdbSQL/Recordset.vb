' Wraps a SQL Server query result in a DataTable and offers cursor-style navigation over it. Open
' builds the SQL with a TOP clause, may take a record lock through the Mdb's shared SqlLock, fills
' Ta and builds the Fields list from the source schema, then registers the instance in the Mdb's
' MRecordsets collection and can claim a status-bar progress bar. CurRow is the single cursor:
' every move, find, add and delete goes through its setter, which clamps out-of-range values to -1
' and sets Eof, Bof and NoMatch. Update writes the Field values back with an UPDATE or INSERT
' chosen by the ID field and then refills Ta from the same adapter, while Delete uses a command
' builder on that adapter. CaricaDati and AggiornaDati copy values between Fields and the form
' controls whose zRsData equals RsData, and EsportaCSV writes the rows to a text file. Dispose
' releases the lock, the collection entry and the progress bar that Open took.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Windows
Imports BrariZa

Public Class Recordset
    Private disposed As Boolean = False
    ''' <summary>
    ''' Eof, Bof and NoMatch are recomputed by the CurRow setter on every cursor change. A position
    ''' past the last row gives Eof, a negative one gives Bof, and both cases also set NoMatch.
    ''' Delete assigns them directly before its own final CurRow assignment.
    ''' </summary>
    Public Eof As Boolean
    Public Bof As Boolean
    Public NoMatch As Boolean
    ''' <summary>
    ''' Owning database object. Open takes from it the connection Cn, the transaction Trans, the
    ''' shared lock manager Lo, the MRecordsets collection and the FrmMdi form whose status strip
    ''' hosts the progress bars. Dispose sets it to Nothing.
    ''' </summary>
    Public mMdb As Mdb
    ''' <summary>
    ''' Records whether Open was asked to lock. Dispose calls UnLockRecord only while it is True,
    ''' and Open's error path clears it after releasing any lock it took.
    ''' </summary>
    Public LockRecordA As Boolean
    ''' <summary>
    ''' Empty until Open succeeds, then it holds the original SourceTable text. Open raises error
    ''' 2100 when it is not empty, so one instance cannot be opened twice, and the Verifica methods
    ''' reopen this same text. Dispose sets it to Nothing, which VB compares equal to "", so a
    ''' disposed instance passes that check again.
    ''' </summary>
    Public Name As String = ""
    ''' <summary>
    ''' Filled by Open in schema column order, one Field per column. AggiornaFieldsVVV and the
    ''' Integer indexer depend on position i matching column i of the data rows.
    ''' </summary>
    Public Fields As New List(Of Field)
    ''' <summary>
    ''' Set by Open when a column captioned NL, in any case, exists.
    ''' </summary>
    Private NlEsiste As Boolean = False
    Public RsData As String                     ' Contiene il nome dell'oggetto e la tabella su cui si appoggia (MdbCombo/Stato)
    Public Loccato As Boolean
    ''' <summary>
    ''' 0 means no progress bar. Otherwise it is 1 to 3, the suffix of the status-strip item "Pb" n
    ''' that this recordset drives and that Dispose hides again.
    ''' </summary>
    Public Progress As Integer = 0
    ''' <summary>
    ''' Upper-cased table name that Open takes from the FROM clause. It is the lock key and the
    ''' target of the UPDATE and INSERT statements built by Update.
    ''' </summary>
    Public tabella As String
    Public Frm As Object = Nothing
    ''' <summary>
    ''' Dispose removes the collection entry only when this is set, so an instance built with a
    ''' parameterless constructor and never opened leaves MRecordsets untouched.
    ''' </summary>
    Public mRecordsetsItem As String    ' !!! mMdb.MRecordsets.Item(mRecordsetsItem) x ottenere this
    ''' <summary>
    ''' The SQL actually run, after Open has inserted the TOP clause.
    ''' </summary>
    Public SqlString As String
    ''' <summary>
    ''' Open and AddNew set it to True only around their own CurRow assignment and reset it right
    ''' after. This way, positioning on the first row or on the new row skips the setter's LockLoop
    ''' call.
    ''' </summary>
    Dim NOLOCK As Boolean = False   ' Se True impedisce l'esecuzione della Lo.LockLoop

    ''' <summary>
    ''' Copied from mMdb.Lo in Open, so all recordsets of one Mdb share a single lock manager.
    ''' </summary>
    Private Lo As SqlLock           ' Necessario per lockare i record in modo rapido

#Region "Variabili SQL"

    ' Classi per connettersi al database sqlserver
    Public _RsGriglia As Boolean = False

    ''' <summary>
    ''' Built once in Open around the query and then kept. Update and Refresh re-run the same
    ''' command through Da.Fill, and Delete derives its DELETE statement from Da, so later fills use
    ''' the transaction the command captured at Open time.
    ''' </summary>
    Dim Co As SqlClient.SqlCommand
    Dim Da As SqlClient.SqlDataAdapter

    ' datatable per recordset
    Public WithEvents Ta As DataTable
#End Region

    ''' <summary>
    ''' Backing field of CurRow; -1 means there is no current row.
    ''' </summary>
    Private CCurRow As Integer
#Region "Open"
    ''' <summary>
    ''' Returns True on success; every failure is reported by a message box and a raised error
    ''' instead of a False result. The lock is taken before the query runs. Fields, cursor,
    ''' collection entry and progress bar are set only after the data has loaded.
    ''' </summary>
    Public Function Open(ByVal MdbX As Mdb,
                         ByVal SourceTable As String,
                         Optional ByVal LockRecord As Boolean = False,
                         Optional ByVal TabTemp As String = "",
                         Optional ByVal RsData As String = Nothing,
                         Optional ByVal NonSegnaloGiaAperto As Boolean = False,
                         Optional Progress As Boolean = False,
                         Optional ByVal Frm As Object = Nothing,
                         Optional ByVal CommandTimeoutSec As Integer = 30
                         ) As Boolean

        Dim Lm As String = Me.GetType.Name   ' Nome della classe

        ' SourceTable =M*/=  to ~= perche' prima /= interferisce sulle ricerche in tabelle
        SourceTable = ToglieTrueFalse(SourceTable)

        ' xAppo mMdb
        mMdb = MdbX

        ' xAppo LockRecord
        Me.LockRecordA = LockRecord

        ' A non-empty Name means this instance already holds an open result.
        If Me.Name <> "" Then
            Err.Raise(2100, "RecordSet", "Recordset.Open: Rs gia' aperto " & SourceTable)
        End If

        ' incremento contatore Recordset
        MdbX.nH = MdbX.nH + 1

        ' Prendo il nome della tabella da SourceTable per il lock
        ' Estraggo tutto cio' che c'e' prima della parola ORDER
        Dim PosOrder As Integer
        Dim TabellaSenzaOrder As String
        Dim Segnalo As Boolean = False

        ' The last ORDER BY clause in the query ends the part used to find the WHERE condition.
        PosOrder = InStrRev(SourceTable.ToUpper(), "ORDER BY")
        ' InStrRev finds the last ORDER BY, and everything before it is kept, upper-cased. For
        ' "select * from art where x=1 order by cod", TabellaSenzaOrder becomes "SELECT * FROM ART
        ' WHERE X=1 ".
        If PosOrder > 0 Then
            TabellaSenzaOrder = Mid(SourceTable.ToUpper(), 1, PosOrder - 1)
        Else
            TabellaSenzaOrder = SourceTable.ToUpper()
        End If

        ' Se manca "WHERE" aggiungo "WHERE 1=1"
        PosOrder = InStr(TabellaSenzaOrder.ToUpper(), "WHERE")
        ' Guarantees that the next step finds a WHERE. A query without one gets "1=1" as its lock
        ' condition, which covers the whole table.
        If PosOrder = 0 Then        ' se non ho il where lo aggiungo
            TabellaSenzaOrder = TabellaSenzaOrder & " WHERE 1=1"
        End If
        ' Estraggo la parte WHERE
        Dim PosizioneWhere As Integer = InStr(TabellaSenzaOrder.ToUpper(), "WHERE") + 6
        Dim WHEREPART As String = Mid(TabellaSenzaOrder, PosizioneWhere, 9999)
        ' Prendo il valore della tabella 
        Dim NomeTab As String
        ' The +5 skips "FROM" and one space, and the name then runs to the next space or to the
        ' end of the text. Both "SELECT * FROM ART WHERE X=1" and "SELECT * FROM ART" give "ART".
        NomeTab = Mid(SourceTable.ToUpper(), InStr(SourceTable.ToUpper(), "FROM") + 5, 1000)
        If InStr(NomeTab, " ") > 0 Then NomeTab = Mid(NomeTab, 1, InStr(NomeTab, " ") - 1)
        Me.tabella = NomeTab

        ' ***************  SQL  **********

        Dim SQL As String
        SQL = SourceTable

        ' SELECT TOP 999
        ' se gia' c'e' il top salto
        Dim FaiTop As Boolean = False
        ' FaiTop set to True means the TOP insertion is skipped. That happens only for texts
        ' longer than 21 characters whose first 20 characters contain DISTINCT. Otherwise TOP is
        ' inserted unless "SELECT TOP" appears anywhere in the text.
        If SQL.Length > 21 Then
            If SQL.Length > 21 And SQL.ToUpper.Substring(0, 20).Contains("DISTINCT") Then FaiTop = True
        End If
        If FaiTop = False Then
            If SQL.ToUpper.Contains("SELECT TOP") = False Then
                ' Mid from position 7 drops the first six characters, taken to be SELECT. "SELECT
                ' * FROM ART" becomes "SELECT TOP 9999999 * FROM ART", and the space at the start
                ' of the remainder keeps the words apart.
                SQL = "SELECT TOP 9999999" & Mid(SQL, 7, 9999)
            End If
        End If

        ' Receives only column metadata, through FillSchema; the Field types come from here, not
        ' from Ta.
        Dim SchemaSQL As New DataTable

        ' Svuoto il datatable per poterlo riempire
        If Not Me.Ta Is Nothing Then Me.Ta.Clear()

        ' Mi memorizzo la query per altri usi
        Me.SqlString = SQL

        ' Tracks whether this call actually took the lock, so the catch releases only a lock it
        ' owns.
        Dim LockPreso As Boolean = False
        Try
            ' ******* lock del record  lock *********
            Me.Lo = Me.mMdb.Lo 'gestore unico di lock per questo mMdb
            ' The lock is keyed by the table name and the WHERE text extracted above, and the
            ' connection string is handed to the lock manager.
            If Me.LockRecordA = True Then
                Me.Lo.LockRecord(Me.tabella, WHEREPART, MdbX.StrConn)
                LockPreso = True
            End If
            ' ******** fine lock *****************

            Co = New SqlClient.SqlCommand(SQL, Me.mMdb.Cn, MdbX.Trans)
            ' The command runs on the Mdb connection inside its current transaction, with the
            ' caller's timeout in seconds (30 by default).
            Co.CommandTimeout = CommandTimeoutSec
            Da = New SqlClient.SqlDataAdapter(Co)
            ' *************** SQL **********


            ' caricamento datatable Ta
            Me.Ta = New DataTable
            ' Ta is replaced with a new table, so rows from any earlier load are discarded rather
            ' than merged.
            Me.Da.Fill(Me.Ta)

            'schema del datatable
            Da.FillSchema(SchemaSQL, SchemaType.Source)
        Catch ex As Exception
            ' Shows the failed SQL, releases the lock only if it was taken here, and raises error
            ' 9999. Name is still empty at this point, so the instance can be opened again.
            MsgBox("Recordset.Open" & vbCrLf & ex.Message & vbCrLf & SQL)
            If LockPreso Then Me.Lo.UnLockRecord(Me.tabella)
            Me.LockRecordA = False
            Err.Raise(9999, "Recordset.Open", ex.Message)
        End Try

        Dim SS As DataColumn
        Dim i As Integer = 0
        For Each SS In SchemaSQL.Columns
            If SS.Caption.ToUpper = "NL" Then
                Me.NlEsiste = True
            End If

            Fields.Add(New Field)

            Fields(i).Rs = Me
            Fields(i).Name = SS.Caption
            ' Integer, Long and Byte columns all report Integer. Short is reported as Boolean,
            ' matching the Short-to-Boolean switch in GetDataTable. Every Decimal gets length 99
            ' and 2 decimals whatever its scale. A type not listed only shows a message and leaves
            ' that Field's tipo unset.
            Select Case SS.DataType
                Case GetType(Integer), GetType(Long), GetType(Byte)
                    Fields(i).tipo = GetType(Integer)
                Case GetType(String)
                    Fields(i).tipo = GetType(String)
                    Fields(i).Lun = SS.MaxLength
                Case GetType(Decimal)
                    Fields(i).tipo = GetType(Decimal)
                    Fields(i).Lun = 99
                    Fields(i).NumDecimali = 2
                Case GetType(Boolean), GetType(Short)
                    Fields(i).tipo = GetType(Boolean)
                Case GetType(Date)
                    Fields(i).tipo = GetType(Date)
                Case GetType(Byte())
                    Fields(i).tipo = GetType(Byte())
                    Fields(i).Lun = SS.MaxLength
                Case Else : MsgBox("Tipo " & SS.DataType.ToString() & " non previsto in openrecordset")
            End Select

            ' The column captioned ID, in any case, is flagged as the counter; Update uses the ID
            ' value to choose between UPDATE and INSERT.
            If SS.Caption.ToUpper = "ID" Then Fields(i).Contatore = True Else Fields(i).Contatore = False

            i = i + 1
        Next

        Me.LockRecordA = LockRecordA
        Me.Name = SourceTable
        If RsData Is Nothing = False Then Me.RsData = RsData
        Me.Loccato = Segnalo
        ' With NOLOCK on, the setter positions on row 0 without calling LockLoop. On an empty
        ' result, 0 exceeds Rows.Count - 1 = -1, so CurRow ends at -1 with Eof and NoMatch True.
        Me.NOLOCK = True
        Me.CurRow = 0
        Me.NOLOCK = False

        Me.Frm = Frm
        ' The counter value, stored as a string, becomes this instance's key and is also the key
        ' used to add it to MRecordsets.
        Me.mRecordsetsItem = MdbX.nH

        ' Inserisco nella collection MRecordsets
        mMdb.MRecordsets.Add(Me, MdbX.nH)

        ' *** Progress bar
        If Progress = True And mMdb.ProgressNum.Count < 3 Then  ' max 3 progress bar
            ' At most three bars exist. The new number is the list count plus one, so with an
            ' empty list it adds 1 and drives item "Pb1". The status strip is reached by name and
            ' must expose items Pb1 to Pb3.
            mMdb.ProgressNum.Add(mMdb.ProgressNum.Count + 1)
            Me.Progress = mMdb.ProgressNum.Count
            mMdb.FrmMdi.controls("StatusStrip").items("Pb" & Me.Progress).visible = True

            ' Mi eseguo la primo Progrss
            If RecordCount() > 0 Then mMdb.FrmMdi.controls("StatusStrip").items("Pb" & Me.Progress).value =
                     CType(CType(Me.CurRow * 100, Double) / CType(Me.Ta.Rows.Count, Double), Integer)

            ' Repaints now so the first value shows before the caller starts looping.
            CType(mMdb.FrmMdi.controls("StatusStrip").items("Pb" & Me.Progress), ToolStripProgressBar).Control.Refresh()
        End If

        Return True

    End Function
#End Region

    ''' <summary>
    ''' Copies the row at CurRow of the passed table into Fields by position. DBNull is replaced
    ''' with 1/1/1980 for dates, 0 for numbers, "" for strings, False for booleans and Nothing for
    ''' byte arrays. When CurRow is -1, every Value becomes Nothing. A Field type not listed raises
    ''' error 2103.
    ''' </summary>
    Public Sub AggiornaFieldsVVV(Ta As DataTable)

        ' i valori nei records (Tab) vengono assegnati ai campi

        Try
            Dim i As Integer

            If Me.CurRow > -1 Then
                For i = 0 To Me.Fields.Count - 1
                    Select Case Me.Field(i).tipo
                        Case GetType(Date)
                            If Ta(Me.CurRow)(i) IsNot DBNull.Value Then
                                Me.Field(i).Data = Ta(Me.CurRow)(i)
                                Me.Field(i).Value = Me.Field(i).Data
                            Else
                                Me.Field(i).Data = #1/1/1980#
                                Me.Field(i).Value = Me.Field(i).Data
                            End If
                        Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                            If Ta(Me.CurRow)(i) IsNot DBNull.Value Then
                                Me.Field(i).Value = Ta(Me.CurRow)(i)
                            Else
                                Me.Field(i).Value = 0
                            End If
                        Case GetType(String)
                            If Ta(Me.CurRow)(i) IsNot DBNull.Value Then
                                Me.Field(i).Value = Ta(Me.CurRow)(i)
                            Else
                                Me.Field(i).Value = ""
                            End If
                            If Me.Field(i).Value Is DBNull.Value Then Me.Field(i).Value = ""
                        Case GetType(Boolean)
                            If Ta(Me.CurRow)(i) IsNot DBNull.Value Then
                                Me.Field(i).Value = Ta(Me.CurRow)(i)
                            Else
                                Me.Field(i).Value = False
                            End If
                        Case GetType(Byte())
                            If Ta(Me.CurRow)(i) IsNot DBNull.Value Then
                                Me.Field(i).Value = Ta(Me.CurRow)(i)
                            Else
                                Me.Field(i).Value = Nothing
                            End If
                        Case Else
                            MsgBox("sssssssssss")
                            Err.Raise(2103, "Recordset", "Tipo non previstro in FIELD:   " & Me.Field(i).Name & "  -  " & Me.Field(i).tipo.FullName.ToUpper)
                    End Select
                Next

            Else
                For i = 0 To Me.Fields.Count - 1
                    Me.Field(i).Value = Nothing
                Next
            End If

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT Per controllo automatico vedi fondo pagina 
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            ' This is the shared error pattern. When the stored setting read by GetSetting is
            ' "NO", the exception is shown in FrmErrore and then swallowed. With any other value,
            ' including the "" default when nothing is stored, it is raised again as error 9999.
            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Case-insensitive linear search over Fields, where the first match wins; an unknown name
    ''' raises error 2100 naming the table. Because it is the default property, callers can write
    ''' Rs("NAME").
    ''' </summary>
    Default Public ReadOnly Property Field(ByVal Nome As String) As Field
        Get
            Dim i As Integer
            For i = 0 To Me.Fields.Count - 1
                If Me.Fields(i).Name.ToUpper = Nome.ToUpper Then
                    Return Me.Fields.Item(i)
                End If
            Next
            Err.Raise(2100, "RecordSet", "Il field '" & Nome & "' non esiste nella tabella: " & Me.tabella)
            Return Nothing

        End Get
    End Property
    ''' <summary>
    ''' There is no range check: an index outside Fields throws from the list itself.
    ''' </summary>
    Default Public ReadOnly Property Field(ByVal Index As Integer) As Field
        Get
            Return Me.Fields.Item(Index)
        End Get
    End Property
    ''' <summary>
    ''' Item is the name some callers use for Field.
    ''' </summary>
    Public ReadOnly Property Item(ByVal Nome As String) As Field
        Get
            ' Same lookup, and the same error 2100, as Field.
            Return Field(Nome)
        End Get
    End Property
    ''' <summary>
    ''' Calling it has no effect; changed values reach the database only through Update.
    ''' </summary>
    Public Sub Edit()
        ' Nella versione access era usato per prepapre il record in aggiornamento nella versione sql  non viene utilizzato

    End Sub

    Public Sub New(ByVal MdbX As Mdb,
                   ByVal SourceTable As String,
                   Optional ByVal LockRecord As Boolean = False,
                   Optional ByVal TabTemp As String = "",
                   Optional ByVal RsData As String = Nothing,
                   Optional ByVal NonSegnaloGiaAperto As Boolean = False,
                   Optional Progress As Boolean = False,
                   Optional ByVal Frm As Object = Nothing)
        ' The timeout is not passed on, so this path always uses Open's 30-second default.
        Me.Open(MdbX, SourceTable, LockRecord, TabTemp, RsData, NonSegnaloGiaAperto, Progress, Frm)
    End Sub

    ' Costruttore per aprire una classe diversa da recordset
    Public Sub New(ByVal zRsData As String)
        ' Sets only RsData. Ta stays Nothing until Open runs, and the CurRow setter, RecordCount
        ' and the moves all read Ta.
        Me.RsData = zRsData
    End Sub

    ''' <summary>
    ''' Setting RsData to "" rather than Nothing lets CaricaDati and AggiornaDati call
    ''' ToUpperInvariant on it. VerificaPosiDoppia and VerificaValoreDoppio build their second
    ''' recordset with this constructor and then call Open.
    ''' </summary>
    Public Sub New()
        ' Se editi questo costruttore va sistemato TgsNew()
        Me.RsData = ""
    End Sub
#Region "Recordset funzioni"
    ''' <summary>
    ''' Counts the rows held in Ta, so a row appended by AddNew counts until Update or Refresh
    ''' reloads the table.
    ''' </summary>
    Public Function RecordCount() As Integer
        Return Me.Ta.Rows.Count
    End Function

    ''' <summary>
    ''' Zero-based row index, or -1 when there is no current row.
    ''' </summary>
    Public Function AbsolutePosition() As Integer
        Return Me.CurRow
    End Function

    ''' <summary>
    ''' Returns at once, so the calls from the CurRow setter, Move and the Find methods do no
    ''' locking work; the only lock is the one taken in Open.
    ''' </summary>
    Public Sub LockLoop()
        Exit Sub    ' duplicato declassato a livello di warning
    End Sub

#End Region

#Region "MoveNext;MovePrevious; MoveFirst; MoveLast; Move-xxx"
    Public Sub MoveFirst()
        Me.Move("FIRST")
    End Sub

    Public Sub MoveLast()
        Me.Move("LAST")
    End Sub

    Public Sub MoveNext()
        Me.Move("NEXT")
    End Sub

    Public Sub MovePrevious()
        Me.Move("PREV")
    End Sub

    ''' <summary>
    ''' A failed Find, or running past the end, leaves NoMatch True, so NEXT does nothing and a Do
    ''' Until Eof loop stops instead of wrapping from -1 back to row 0. PREV from -1 goes to -2,
    ''' which the setter clamps back to -1 with Bof True. LAST on an empty table also gives -1.
    ''' </summary>
    Private Sub Move(ByVal MoveTipo As String)
        If Me.NoMatch = True And MoveTipo = "NEXT" Then Exit Sub    ' Find non trovato -> esco
        ' NoMatch is cleared so that FIRST, LAST and PREV can leave a no-match state; the setter
        ' then recomputes it.
        Me.NoMatch = False
        Select Case MoveTipo.ToUpper
            Case "FIRST" : Me.CurRow = 0
            Case "LAST" : Me.CurRow = Me.Ta.Rows.Count - 1
            Case "NEXT" : Me.CurRow = Me.CurRow + 1
            Case "PREV" : Me.CurRow = Me.CurRow - 1
            ' An unknown kind only shows the message; the cursor stays where it is, but LockLoop
            ' and ProgrBar still run.
            Case Else : MsgBox("Move non previsto in Mdb.Recordset")
        End Select

        Me.LockLoop()
        Me.ProgrBar()
    End Sub
#End Region

    ''' <summary>
    ''' Searches only the rows already in Ta, through DataTable.Select, without querying the
    ''' database. Each field/value pair goes through Cw, and the pieces are joined with " AND ".
    ''' </summary>
    Public Function Find(ByVal CampoValore() As Object) As Boolean
        ' cerca esattamente il primo record con quel o quei campi/valore (campi come array)
        ' il parametro e' un array tipo &{Campo,Valore,Campo,Valore,..}
        ' Esempio: if Rs.Find("Nome","Pip",cognome,"Pop") ....
        Try
            Dim i As Integer
            Dim where As String

            For i = 0 To CampoValore.Length - 1 Step 2
                where = where & Cw(CType(CampoValore(i), String), "=", CampoValore(i + 1)) & " AND "
            Next
            ' Drops the final " AND ", five characters. An odd-length array fails on the missing
            ' value and an empty one leaves nothing to trim; both end in the error handler.
            where = Mid(where, 1, Len(where) - 5)

            ' SQL
            Dim Rows() As DataRow
            Rows = Me.Ta.Select(where)

            ' On no match, CurRow -1 goes through the setter and gives Bof True, Eof False and
            ' NoMatch True, so a following MoveNext is ignored by Move.
            If Rows.Count = 0 Then
                Me.CurRow = -1
                Return False
            End If

            ' The first row Select returns is mapped back to its position in Ta and becomes the
            ' current row.
            Me.CurRow = Me.Ta.Rows.IndexOf(Rows(0))

            If Me.LockRecordA = True Then Me.LockLoop()

            Return True

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO8.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Wraps the pair in a two-element array for the array overload.
    ''' </summary>
    Public Function Find(ByVal Campo As String, ByVal Valore As Object) As Boolean
        ' cerca esattamente il primo record con quel campo valore
        Return Me.Find(New Object() {Campo, Valore})
    End Function

    ''' <summary>
    ''' Where uses DataTable filter-expression syntax, evaluated against the loaded rows; it is not
    ''' T-SQL sent to the server.
    ''' </summary>
    Public Function Find(ByVal Where As String) As Boolean
        Try
            ' SQL
            Dim Rows() As DataRow
            Rows = Me.Ta.Select(Where)

            If Rows.Count = 0 Then
                Me.CurRow = -1
                Return False
            End If

            Me.CurRow = Me.Ta.Rows.IndexOf(Rows(0))

            If Me.LockRecordA = True Then Me.LockLoop()

            Return True
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO8.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Takes triples of field, comparison and value, each passed to Cw. NoMatch is reset first. A
    ''' length that is not a multiple of three fails on the missing element and ends in the error
    ''' handler.
    ''' </summary>
    Public Function Find2(ByVal CampoConfrontoValore() As Object) As Boolean
        ' cerca esattamente il primo record in base a un qualsiasi confronto (Maggiore/Minore/Uguale)
        ' il parametro e' un array tipo &{Campo,Confronto,Valore,Campo,Confronto,Valore,..}
        ' Esempio: if Rs.Find("Importo",">",100, "Nome","=", "Pip" ...
        ' Le date vanno messe come stringa formato variant ("3/2/2004")
        Try

            Dim where As String
            Me.NoMatch = False
            For i As Integer = 0 To CampoConfrontoValore.Length - 1 Step 3
                where = where & Cw(CampoConfrontoValore(i), CampoConfrontoValore(i + 1), CampoConfrontoValore(i + 2)) & " AND "
            Next

            where = Mid(where, 1, Len(where) - 5)

            ' SQL
            Dim Rows() As DataRow
            Rows = Me.Ta.Select(where)

            If Rows.Count = 0 Then
                Me.CurRow = -1
                Return False
            End If

            Me.CurRow = Me.Ta.Rows.IndexOf(Rows(0))

            If Me.LockRecordA = True Then Me.LockLoop()

            Return True

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO8.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
            Return False
        End Try

    End Function

    ''' <summary>
    ''' There is no range check; the setter clamps, so with 3 rows R = 5 gives CurRow -1 and Eof
    ''' True. An exception raised by the setter is discarded by the empty catch.
    ''' </summary>
    Public Sub MoveABS(ByVal R As Integer)
        ' va sulla riga R

        Try
            ' SQL
            Me.CurRow = R


        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO9.TXT
        End Try
        Me.ProgrBar()
    End Sub

#Region "AddNew; Update; Delete"
    ''' <summary>
    ''' Appends a blank row to Ta only; nothing reaches the database until Update, which then
    ''' reloads Ta. Returns 0 on success.
    ''' </summary>
    Public Function AddNew() As Long

        Try

            Me.Ta.Rows.Add()

            ' i campi valorizziati a NULL vengono impostati come in Open
            Dim x As Integer = Me.Ta.Rows.Count - 1

            Dim y As Integer

            For y = 0 To Me.Ta.Columns.Count - 1
                ' Only null cells are replaced, using the same defaults AggiornaFieldsVVV uses for
                ' null: 1/1/1980, 0, "", False, and Nothing for byte arrays. Any other column type
                ' raises 2180 into the shared error handler.
                If Me.Ta.Rows.Item(x).Item(y) Is Nothing Or Me.Ta.Rows.Item(x).Item(y) Is DBNull.Value Then
                    Select Case Me.Ta.Columns(y).DataType
                        Case GetType(Date) : Me.Ta.Rows.Item(x).Item(y) = New Date(1980, 1, 1)
                        Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal) : Me.Ta.Rows.Item(x).Item(y) = 0
                        Case GetType(String) : Me.Ta.Rows.Item(x).Item(y) = ""
                        Case GetType(Boolean) : Me.Ta.Rows.Item(x).Item(y) = False
                        Case GetType(Byte())
                            Me.Ta.Rows.Item(x).Item(y) = Nothing
                        Case Else : Err.Raise(2180, "AddNew", "Tipo non previsto in FIELD.value: ")
                    End Select
                End If
            Next

            ' NOLOCK keeps LockLoop from running while the cursor moves to the new last row.
            Me.NOLOCK = True
            Me.CurRow = Me.Ta.Rows.Count - 1
            Me.NOLOCK = False

            Return 0

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO10.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
        End Try

    End Function

    ''' <summary>
    ''' The ID field chooses the statement: a value above 0 builds an UPDATE for that ID, exactly 0
    ''' builds an INSERT, and a negative ID builds neither. After executing, it reads the new
    ''' identity, stores it in the ID field, reloads Ta and returns the ID, or 0 when none could be
    ''' read.
    ''' </summary>
    Public Function Update() As Long

        Dim xCo As New SqlClient.SqlCommand  ' comando per INSERT e UPDATE

        Dim SQL As String = ""

        ' #1 prepara INSERT o UPDATE
        If Me.Field("ID").Value > 0 Then

            '  *****   UPDATE   *****
            SQL = "UPDATE " & Me.tabella & " SET "
            ' Every field except ID goes into the SET list. Numeric, date and boolean values are
            ' written into the text through Cw. Strings and byte arrays become parameters named
            ' after the field's index, so field 2 gives "DES=@Param2".
            Dim i As Integer
            For i = 0 To Me.Fields.Count - 1
                If Me(i).Name.ToUpper <> "ID" Then
                    If Me(i).tipo IsNot GetType(String) And Me(i).tipo IsNot GetType(Byte()) Then
                        SQL = SQL & Cw(Me(i).Name, "=", Me(i).Value) & ","
                    Else
                        SQL = SQL & Me(i).Name & "=@Param" & i & ","
                        xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, Me(i).Value))
                    End If

                    ' Controllo valore inserito con valore nel datatable
                    If Me(i).tipo IsNot GetType(Byte()) AndAlso Me.Ta.Rows(Me.CurRow)(Me(i).Name) IsNot DBNull.Value Then
                        ' Compares each field with the Ta cell of the current row. A difference
                        ' only shows a message; the statement is still built and run.
                        If Me.Field(i).Value <> Me.Ta.Rows(Me.CurRow)(Me(i).Name) Then
                            MsgBox("UPDATE valore field diverso: " & Me(i).Name)
                        End If
                    End If
                End If
            Next
            ' Removes the trailing comma and appends the key. For ID 5, "UPDATE ART SET
            ' A=1,DES=@Param2" becomes "UPDATE ART SET A=1,DES=@Param2 WHERE ID=5".
            SQL = Mid(SQL, 1, Len(SQL) - 1)
            SQL = SQL & " WHERE ID=" & Me.Field("ID").Value.ToString

        End If

        ' This is a separate If rather than an Else. After the UPDATE branch, ID is still above 0,
        ' so this branch is skipped.
        If Me.Field("ID").Value = 0 Then

            '  *****   INSERT   *****
            ' costruzione sql INSERT
            SQL = "INSERT INTO " & Me.tabella & " ("
            ' Builds the column list in brackets, then one placeholder per column numbered by its
            ' Fields index. With Fields ID, COD, DES on table ART, the text becomes "INSERT INTO
            ' ART ([COD],[DES]) VALUES (@Param1,@Param2)".
            Dim i As Integer
            For i = 0 To Me.Fields.Count - 1
                If Me(i).Name.ToUpper <> "ID" Then
                    SQL = SQL & "[" & Me(i).Name & "],"
                End If
            Next
            SQL = Mid(SQL, 1, Len(SQL) - 1) & ") VALUES ("
            For i = 0 To Me.Fields.Count - 1
                If Me(i).Name.ToUpper <> "ID" Then
                    Dim Val As Object = Me.Field(i).Value
                    Select Case Me(i).tipo
                        Case GetType(Date)
                            Dim mese As Integer = Val.Month
                            Dim giorno As Integer = Val.day
                            Dim anno As Integer = Val.year
                            Dim DataX As String = "'" & anno & "-" & mese & "-" & giorno & "' "
                            xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, Val))
                        Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                            xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, Val))
                        Case GetType(String)
                            xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, Val))
                        Case GetType(Byte())
                            xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, Val))
                        Case GetType(Boolean)
                            ' Booleans are sent as the integers -1 and 0, not as a bit parameter.
                            If Val = True Then xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, -1))
                            If Val = False Then xCo.Parameters.Add(New SqlClient.SqlParameter("@Param" & i, 0))
                        Case Else
                            MsgBox("Tipo non previsto in rs.Update")
                    End Select

                    ' Controllo valore inserito con valore nel datatable
                    If Me(i).tipo IsNot GetType(Byte()) Then
                        If Me.Field(i).Value <> Me.Ta.Rows(Me.CurRow)(Me(i).Name) Then
                            MsgBox("UPDATE valore field diverso: " & Me(i).Name)
                        End If
                    End If

                    SQL = SQL & "@Param" & i & ","
                End If


            Next
            SQL = Mid(SQL, 1, Len(SQL) - 1) & ")"

        End If


        ' #2 Def Command e Connection e fa UPDATE o INSERT in SQL e Access
        xCo.Connection = Me.mMdb.Cn
        ' Runs on the Mdb connection and on whatever transaction it holds at call time.
        xCo.Transaction = mMdb.Trans
        xCo.CommandText = SQL
        Try ' *************** SQL ************
            xCo.ExecuteNonQuery()

        Catch ex As SqlClient.SqlException
            ' Only SqlException is turned into error 9999; other exceptions from ExecuteNonQuery
            ' propagate unchanged.
            Err.Raise(9999, , ex.Message)
        End Try

        ' #3 legge identity nel campo ID del record corente e se e' inserito un nuovo record
        Dim a As Object
        Try ' *************** SQL **********************

            ' legge nuovo identity inserito
            ' problema: la tabellee che SQL ti inscrive potrebbero essere piu' di una
            If Me.Field("id").Value = 0 Then
                ' @@IDENTITY runs on the same connection and transaction as the INSERT just
                ' executed, and its result is stored in the ID field below. For an UPDATE, the
                ' existing ID is kept.
                Dim CoAppoSql As New SqlClient.SqlCommand("select @@IDENTITY", Me.mMdb.Cn, mMdb.Trans)
                a = CoAppoSql.ExecuteScalar
            Else
                a = Field("id").Value
            End If

            ' A null identity becomes 0 and leaves the ID field as it was.
            If a Is DBNull.Value Then
                a = 0
            Else
                ' metto il nuovo identity in suo campo
                Me.Field("id").Value = a

            End If

        Catch ex As Exception
            ' Any failure here returns 0 instead of raising.
            a = 0
        End Try
        ' se non ha letto l'identity per db non sql cerco di vedere se era un'update se si prendo il valore dell'ID x restituirlo
        If a = 0 And Me.CurRow <> -1 Then
            ' Fallback: when no identity was read and a row is current, an ID already above 0 is
            ' returned.
            If Me.Field("ID").Value > 0 Then
                a = Me.Field("ID").Value
            End If
        End If

        ' #4 Aggiorno lo store su DB sql
        Me.Ta.Clear()
        ' Re-runs Open's query, so Ta now holds the database rows, including an inserted row if it
        ' matches the query. CurRow keeps its number and points at whatever row now sits there.
        Me.Da.Fill(Me.Ta)

        Return a

    End Function

    ''' <summary>
    ''' Marks the current row deleted in Ta and lets SqlCommandBuilder derive the DELETE from Da's
    ''' select command, which therefore must return a key column. Da.Update sends it, and accepting
    ''' the changes removes the row from Ta.
    ''' </summary>
    Public Sub Delete()
        Dim CoDel As SqlClient.SqlCommandBuilder

        Try
            Me.Ta.Rows(Me.CurRow).Delete()

            ' The row is already marked deleted, so the cursor leaves it before Da.Update runs.
            Me.CurRow = -1
            CoDel = New SqlClient.SqlCommandBuilder(Me.Da)
            Me.Da.DeleteCommand = CoDel.GetDeleteCommand
            Me.Da.Update(Me.Ta)
            Me.Ta.AcceptChanges()

            ' These flags are overwritten by the CurRow assignment below: the setter leaves Eof
            ' False, Bof True and NoMatch True.
            Me.Eof = True
            Me.Bof = True
            Me.NoMatch = True
            Me.CurRow = -1
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO11.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm As New FrmErrore(Me, ex)
                Frm.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Moves the bar to the cursor's share of the rows. It is skipped when NoMatch is True, so a -1
    ''' cursor is never written as a value.
    ''' </summary>
    Private Sub ProgrBar()
        Try
            If Me.Progress > 0 And Me.NoMatch = False Then
                ' Example: row 250 of 1000 gives 25000 / 1000 = 25, and row 1 of 3 gives 33.33,
                ' converted to 33.
                Dim vv As Integer = CType(Me.CurRow * 100, Double) / CType(Me.Ta.Rows.Count, Double)

                ' *** ProgressBar
                Dim pp As ToolStripProgressBar = mMdb.FrmMdi.controls("StatusStrip").items("Pb" & Me.Progress)
                pp.Value = vv
                pp.Control.Refresh()
            End If
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO13.TXT
            Dim Frm As New FrmErrore(Me, ex)
            Frm.ShowDialog()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Public Sub CopiaDAtemp(Optional ByVal PuliscoTmp As Boolean = True,
                           Optional NomeTabellaSuDbNONLocale As String = "")

        MsgBox("CopiaDaTemp")

    End Sub

    ''' <summary>
    ''' Scans a second recordset, opened on the same query text, for a row whose Posi equals the
    ''' value; the first hit shows a warning and returns True. An unchanged value returns False at
    ''' once, so a record keeps its own position without a scan.
    ''' </summary>
    Public Function VerificaPosiDoppia(Posi As Integer, PosiPrec As Integer) As Boolean
        'Posi = valore da controllare

        Dim r As New Recordset
        Dim Ese As Boolean = False

        If Posi = PosiPrec Then Return False

        ' The second recordset opens without a lock and registers under its own counter, which
        ' Dispose below removes.
        r.Open(mMdb, Me.Name)
        r.MoveFirst()

        ' Open already leaves an empty result at Eof, and MoveFirst on an empty table lands on -1
        ' with Eof. So the loop body never runs and False is returned.
        Do Until r.Eof
            If Posi = r.Field("Posi").Value Then
                MsgBox("attenzione: posi gia' esistente")
                Ese = True
                Exit Do
            End If
            r.MoveNext()
        Loop

        r.Dispose()

        Return Ese
    End Function

    ''' <summary>
    ''' Same scan as VerificaPosiDoppia, but for any field and string value, returning True on the
    ''' first match without a message. An unchanged value returns False without opening anything.
    ''' </summary>
    Public Function VerificaValoreDoppio(NomeCampo As String, Valore As String, ValorePrec As String) As Boolean

        Dim r As New Recordset
        Dim Ese As Boolean = False

        If Valore = ValorePrec Then Return False

        r.Open(mMdb, Me.Name)
        r.MoveFirst()

        Do Until r.Eof
            If Valore = r.Field(NomeCampo).Value Then Ese = True : Exit Do
            r.MoveNext()
        Loop

        r.Dispose()

        Return Ese
    End Function

    ''' <summary>
    ''' Reloads from the database with the command built in Open, dropping rows added with AddNew
    ''' and not yet saved, then returns to the first row.
    ''' </summary>
    Public Sub Refresh()
        Ta.Clear()
        Da.Fill(Ta)

        MoveFirst()
    End Sub

    ''' <summary>
    ''' Ricostruisce un datatable dal recordset
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Il datatable è un clone del recordset</remarks>
    Public Function GetDataTable() As DataTable
        ' Clone copies the columns but no rows, which is what allows the DataType change below,
        ' because a column's type can only change while it holds no data. Short columns become
        ' Boolean, as in Open's Field mapping, and ImportRow then copies each row in.
        Dim dt As New DataTable

        dt = Me.Ta.Clone
        For Each colonna As DataColumn In Me.Ta.Columns
            If colonna.DataType Is GetType(Short) Then
                dt.Columns(colonna.ColumnName).DataType = GetType(Boolean)
            End If
        Next

        For Each R As DataRow In Me.Ta.Rows
            dt.ImportRow(R)
        Next

        Return dt
    End Function

    ''' <summary>
    ''' Writes every row from the Field values in Ta order, skipping the ID, NREG and ASPRIGA
    ''' columns. Each line, the title line included, ends with a separator. The title and header
    ''' rows are written together with the first data row.
    ''' </summary>
    Public Sub EsportaCSVold(NomeFile As String,
                             Titolo As String,
                             AproCSV As Boolean,
                             Licenza As Boolean,
                             EsportoTitoli As Boolean,
                             Optional ByVal Separatore As String = ";",
                             Optional SegnaloSeparatore As Boolean = True,
                             Optional Estensione As String = "csv")
        ' tabella = Tutta la tabella compresi field sanzionato 

        Dim Stringa As String = ""

        Dim w1 As StreamWriter

        ' A given name skips the dialog. If the file cannot be created, control jumps back to Dio,
        ' so the dialog repeats until creation succeeds or the user cancels.
        If NomeFile <> "" Then GoTo Crea
        ' chiedo il file di esportazione
Dio:
        Dim DD As New SaveFileDialog

        DD.Filter = Estensione.ToUpper & " files (*." & Estensione & ")|*." & Estensione & "|Tutti i files (*.*)|*.*"
        DD.FilterIndex = 1
        DD.RestoreDirectory = True

        If DD.ShowDialog() = DialogResult.OK Then
            NomeFile = DD.FileName
        Else
            MsgBox("Esportazione annullata", MsgBoxStyle.Exclamation, "TalreDor")
            Exit Sub
        End If
Crea:

        ' Uses StreamWriter's default UTF-8 encoding, without a byte order mark.
        Try
            ' file esistente o chiesto il nome file
            w1 = New StreamWriter(NomeFile)

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            MsgBox("il file " & NomeFile & " non può essere creato" & vbCrLf &
                           "potrebbe essere in uso da un altro programma", MsgBoxStyle.Information, "EsportaCSV")
            GoTo Dio
        End Try

        ' intestazione
        If Titolo <> "" Then
            Stringa = Stringa & """" & Titolo & """" & Separatore
            Stringa = Stringa & vbCrLf
        End If

        Dim DC As DataColumn

        ' titoli
        If EsportoTitoli = True Then

            For Each DC In Me.Ta.Columns
                If DC.Caption.ToUpper <> "ID" And DC.Caption.ToUpper <> "NREG" And DC.Caption.ToUpper <> "ASPRIGA" Then
                    Stringa = Stringa & """" & DC.Caption & """" & Separatore
                End If
            Next

            Stringa = Stringa & vbCrLf
        End If

        ' controllo se ho la licenza +15 righe
        If Licenza = False Then MsgBox("Per l'esportazione excel/csv occorre la licenza opzionale denominata xPdf " & vbCrLf &
                                       "Senza licenza l'esportazione è limitata a 15 righe", MsgBoxStyle.Information, "TalreDor")

        '  scarico dati
        Dim x As String, Campo As Integer
        Try
        Me.MoveFirst()
        Do Until Me.Eof
            ' AbsolutePosition is zero-based, so rows 0 to 15 pass this test and an export without
            ' a licence holds 16 rows.
            If Licenza = False And Me.AbsolutePosition > 15 Then Exit Do

            For Campo = 0 To Me.Fields.Count - 1
                ' non prende i campi sanzionati
                If Me.Fields(Campo).Name.ToUpper = "ID" Or
                       Me.Fields(Campo).Name.ToUpper = "NREG" Or
                       Me.Fields(Campo).Name.ToUpper = "ASPRIGA" Then GoTo Dai

                Select Case Me.Fields(Campo).tipo
                    ' Non-zero numbers are written in quotes and zero is written bare: 12.5
                    ' becomes "12.5" with its quotes, while 0 stays 0. Strings are not quoted, and
                    ' their CRLF pairs become spaces.
                    Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                        If Me.Field(Campo).Value <> 0 Then
                            x = Me.Fields(Campo).Value.ToString
                            x = """" & x & """"
                        Else
                            x = "0"
                        End If
                    Case GetType(String)
                        x = Me.Fields(Campo).Value.ToString.Replace(vbCrLf, " ")
                    Case GetType(Boolean)
                        ' A "0" result is written as falso and anything else as vero.
                        x = Val(Me.Fields(Campo).Value).ToString
                        If x = "0" Then
                            x = "falso"
                        Else
                            x = "vero"
                        End If
                    Case GetType(Date)
                        ' "d" is the current culture's short date format; a date equal to the
                        ' fixed tick value is written empty.
                        x = Format(Me.Fields(Campo).Value, "d")
                        If Me.Fields(Campo).Value = New Date(624511296000000000) Then x = ""
                    Case Else
                        MsgBox("il tipo non esiste")
                        Err.Raise(2102, "EsportaCSV", "EsportaCSV: " & Me.Ta.Columns(Campo).Caption & " il tipo non esiste")
                End Select

                ' A value containing the separator has it replaced by a space so the column count
                ' stays right; the optional warning comes first.
                If x.Contains(Separatore) Then
                    If SegnaloSeparatore = True Then

                        MsgBox("Il record contiene un carattere '" & Separatore & "' che è lo stesso del separatore" & vbCrLf & x,
                           MsgBoxStyle.OkOnly, "EsportaCSV")

                    End If

                    x = x.Replace(Separatore, " ")
                End If

                Stringa = Stringa & x & Separatore
Dai:
            Next
            w1.Write(Stringa & vbCrLf)
            Stringa = ""

            Me.MoveNext()
        Loop
        Catch
            ' The writer is closed before the error is rethrown to the caller.
            w1.Close()
            Throw
        End Try

        Try ' salvo il file
            w1.Close()
            MsgBox("Salvato file: " & NomeFile, MsgBoxStyle.Information, "TalreDor")
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            MsgBox("Impossibile salvare il file: " & NomeFile & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "TalreDor")
            Exit Sub
        End Try

        ' Apro il file
        ' se richiesto e se c'è il file  - Domando se apro il file
        If AproCSV = True Then
            ' The file opens only after the user confirms. Only StartInfo.FileName is passed on to
            ' ApriConSistema, and a failure shows a message instead of raising.
            If MsgBox("Apro il file " & NomeFile, vbYesNo + MsgBoxStyle.Question, "TalreDor") = MsgBoxResult.Yes Then
                Dim app As String

                app = NomeFile
                Try
                    Dim proc As New Process()
                    With proc
                        .StartInfo.UseShellExecute = True
                        .StartInfo.FileName = app
                        .StartInfo.WindowStyle = ProcessWindowStyle.Maximized
                        Utility.Util.ApriConSistema(.StartInfo.FileName)
                    End With

                Catch ex As Exception
                    MsgBox("Impossibile aprire " & app, MsgBoxStyle.Information, "TalreDor")
                End Try
            End If
        End If


    End Sub

    ''' <summary>
    ''' Current export: UTF-8 with a byte order mark, every cell formatted by CampoCSV, and no
    ''' trailing separator because each line is a String.Join. It keeps the same 16-row limit
    ''' without a licence and skips ID, NREG and ASPRIGA as EsportaCSVold does. Errors while writing
    ''' close the file and show a message instead of propagating.
    ''' </summary>
    Public Sub EsportaCSV(NomeFile As String,
                          Titolo As String,
                          AproCSV As Boolean,
                          Licenza As Boolean,
                          EsportoTitoli As Boolean,
                          Optional ByVal Separatore As String = ";",
                          Optional SegnaloSeparatore As Boolean = True,
                          Optional Estensione As String = "csv",
                          Optional Mantieni1310 As Boolean = False)
        ' tabella = Tutta la tabella compresi field sanzionato

        If NomeFile <> "" Then GoTo Crea
' Same retry loop as EsportaCSVold: a creation failure returns here and asks for another name.
Dio:
        Dim DD As New SaveFileDialog
        DD.Filter = Estensione.ToUpper & " files (*." & Estensione & ")|*." & Estensione & "|Tutti i files (*.*)|*.*"
        DD.FilterIndex = 1
        DD.RestoreDirectory = True

        If DD.ShowDialog() = DialogResult.OK Then
            NomeFile = DD.FileName
        Else
            MsgBox("Esportazione annullata", MsgBoxStyle.Exclamation, "TalreDor")
            Exit Sub
        End If
Crea:

        Dim Writer As StreamWriter
        Try
            ' The True argument makes UTF8Encoding write the byte order mark at the start of the
            ' file.
            Writer = New StreamWriter(NomeFile, False, New UTF8Encoding(True))

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            MsgBox("Il file " & NomeFile & " non può essere creato" & vbCrLf &
                       "Potrebbe essere in uso da un altro programma", MsgBoxStyle.Information, "EsportaCSV")
            GoTo Dio
        End Try

        Try
            ' intestazione
            If Titolo <> "" Then Writer.WriteLine(CampoCSV(Titolo, True, Mantieni1310))

            ' titoli
            If EsportoTitoli = True Then
                ' Header captions are quoted through CampoCSV. The skipped columns match those
                ' skipped in the data rows, so the header and the rows line up.
                Dim Titoli As New List(Of String)
                For Each DC As DataColumn In Me.Ta.Columns
                    If DC.Caption.ToUpper <> "ID" AndAlso DC.Caption.ToUpper <> "NREG" AndAlso DC.Caption.ToUpper <> "ASPRIGA" Then
                        Titoli.Add(CampoCSV(DC.Caption, True, Mantieni1310))
                    End If
                Next
                Writer.WriteLine(String.Join(Separatore, Titoli))
            End If

            ' controllo se ho la licenza +15 righe
            If Licenza = False Then
                MsgBox("Per l'esportazione excel/csv occorre la licenza opzionale denominata xPdf " & vbCrLf &
                           "Senza licenza l'esportazione è limitata a 15 righe", MsgBoxStyle.Information, "TalreDor")
            End If


            '  scarico dati
            Me.MoveFirst()
            Do Until Me.Eof
                If Licenza = False AndAlso Me.AbsolutePosition > 15 Then Exit Do
                Dim records As New List(Of String)

                For Campo As Integer = 0 To Me.Fields.Count - 1
                    ' non prende i campi sanzionati e deselezionati
                    If Me.Fields(Campo).Name.ToUpper = "ID" OrElse
                            Me.Fields(Campo).Name.ToUpper = "NREG" OrElse
                            Me.Fields(Campo).Name.ToUpper = "ASPRIGA" Then Continue For

                    Dim x As String = ""
                    Select Case Me.Fields(Campo).tipo
                        Case GetType(Short), GetType(Integer), GetType(Long), GetType(Decimal)
                            ' Nothing or DBNull numbers are written as 0. Numbers, booleans and
                            ' dates go out unquoted; strings are quoted.
                            If Me.Field(Campo).Value Is Nothing OrElse IsDBNull(Me.Field(Campo).Value) Then
                                x = "0"
                            Else
                                x = Me.Field(Campo).Value.ToString
                            End If
                            records.Add(CampoCSV(x, False, Mantieni1310))
                        Case GetType(String)
                            If Me.Field(Campo).Value Is Nothing OrElse IsDBNull(Me.Field(Campo).Value) Then
                                x = ""
                            Else
                                x = Me.Field(Campo).Value.ToString
                            End If
                            records.Add(CampoCSV(x, True, Mantieni1310))
                        Case GetType(Boolean)
                            If Me.Field(Campo).Value Is Nothing OrElse IsDBNull(Me.Field(Campo).Value) Then
                                x = "falso"
                            Else
                                ' CBool gives vero for True and falso for False; a null boolean is
                                ' also written as falso.
                                If CBool(Me.Field(Campo).Value) Then
                                    x = "vero"
                                Else
                                    x = "falso"
                                End If
                            End If
                            records.Add(CampoCSV(x, False, Mantieni1310))

                        Case GetType(Date)
                            If Me.Field(Campo).Value Is Nothing OrElse IsDBNull(Me.Field(Campo).Value) Then
                                x = ""
                            Else
                                Dim d As Date = Me.Field(Campo).Value
                                ' A date equal to the fixed tick value is written empty, like a
                                ' null date; other dates use the current culture's short date
                                ' format.
                                If d = New Date(624511296000000000) Then ' mi sa che sia nothing
                                    x = ""
                                Else
                                    x = Format(d, "d")
                                End If
                            End If

                            records.Add(CampoCSV(x, False, Mantieni1310))
                        Case Else
                            MsgBox("Il tipo non esiste: " & Me.Fields(Campo).tipo.ToString, MsgBoxStyle.Exclamation, "EsportaCSV")
                            ' The raised error is caught by the outer handler below, which closes
                            ' the file and shows the message, so the caller never sees it.
                            Err.Raise(2102, "EsportaCSV", "EsportaCSV: " & Me.Fields(Campo).Name & " il tipo non esiste")
                    End Select
                Next

                Writer.WriteLine(String.Join(Separatore, records))
                Me.MoveNext()
            Loop

            Writer.Close()
            MsgBox("Salvato file: " & NomeFile, MsgBoxStyle.Information, "TalreDor")

        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            Try
                ' Closing may fail again on a broken writer; that second error is ignored so the
                ' message still shows.
                Writer.Close()
            Catch
            End Try
            MsgBox("Impossibile salvare il file: " & NomeFile & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "TalreDor")
            Exit Sub
        End Try

        If AproCSV Then     ' Apro il file se richiesto e se c'è il file  - Domando se apro il file
            If MsgBox("Apro il file " & NomeFile, vbYesNo + MsgBoxStyle.Question, "TalreDor") = MsgBoxResult.Yes Then
                Try
                    Dim proc As New Process()
                    With proc
                        .StartInfo.UseShellExecute = True
                        .StartInfo.FileName = NomeFile
                        .StartInfo.WindowStyle = ProcessWindowStyle.Maximized
                        Utility.Util.ApriConSistema(.StartInfo.FileName)
                    End With
                Catch ex As Exception
                    MsgBox("Impossibile aprire " & NomeFile, MsgBoxStyle.Information, "TalreDor")
                End Try
            End If
        End If
    End Sub

    Private Function CampoCSVold2(Valore As String, MettiVirgolette As Boolean) As String
        If Valore Is Nothing Then Valore = ""

        Dim ris As String = Valore

        If MettiVirgolette AndAlso ris.Length > 0 AndAlso "=+-@".Contains(ris(0)) Then
            ris = vbTab & ris
        End If

        ris = ris.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
        If MettiVirgolette Then
            Return """" & ris & """"
        Else
            Return ris
        End If
    End Function

    ''' <summary>
    ''' Formatta un campo per la conversione CSV
    ''' </summary>
    ''' <param name="Valore">Stringa senza apici</param>
    ''' <param name="MettiVirgolette">if True aggiunge le virgolette (da usare solo x celle stringa)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CampoCSVOLD(Valore As String, MettiVirgolette As Boolean) As String
        If Valore Is Nothing Then Valore = ""

        Dim ris As String = Valore

        ris = ris.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
        If MettiVirgolette Then
            Return ControlChars.Quote & ris & ControlChars.Quote
        Else
            Return ris
        End If
    End Function

    ''' <summary>
    ''' Formats one cell. Nothing becomes "", line breaks become spaces unless Mantieni1310 is True,
    ''' a quoted value starting with =, +, - or @ gets a leading tab, and quotes are doubled. When
    ''' MettiVirgolette is True, the result is wrapped in quotes. Example: He said "hi", quoted,
    ''' gives "He said ""hi""". The default here is True, while EsportaCSV passes False by default.
    ''' </summary>
    Private Function CampoCSV(Valore As String, MettiVirgolette As Boolean, Optional Mantieni1310 As Boolean = True) As String
        If Valore Is Nothing Then Valore = ""
        Dim ris As String = Valore

        If Not Mantieni1310 Then
            ' CRLF is replaced before lone CR and LF, so "a" CRLF "b" becomes "a b" with one
            ' space, not two.
            ris = ris.Replace(vbCrLf, " ")
            ris = ris.Replace(vbCr, " ")
            ris = ris.Replace(vbLf, " ")
        End If

        ' Only quoted cells get the tab: the string =SUM(A1) becomes a cell holding a tab followed
        ' by =SUM(A1), while an unquoted number such as -5 is left alone.
        If MettiVirgolette AndAlso ris.Length > 0 AndAlso "=+-@".Contains(ris(0)) Then
            ris = vbTab & ris
        End If

        ris = ris.Replace(ControlChars.Quote, ControlChars.Quote & ControlChars.Quote)
        If MettiVirgolette Then
            Return ControlChars.Quote & ris & ControlChars.Quote
        Else
            Return ris
        End If
    End Function

    ''' <summary>
    ''' Loads Field values into the form controls whose zRsData equals RsData. CaricaDati1 gathers
    ''' them first, then six passes run from zPriorita 5 down to 0, so higher numbers load first and
    ''' any other priority value is never loaded. IDATITEXT controls also get type, length and
    ''' decimals, RT controls get type and length, and RTCOMBO controls get only the value.
    ''' </summary>
    Public Sub CaricaDati(Frm As Control)
        Dim ObjList As New List(Of Object)
        CaricaDati1(Frm, ObjList)      ' Carica lista controls del form che hanno la proprietà RsData

        Dim ObjArr() As Object = ObjList.ToArray

        Dim i As Integer, j As Object

        Dim NomeOggettoRsData As String = Me.RsData.ToUpperInvariant

        ' === riordinamento di ObjArr per priorita (RtCombo anticipati 

        For Priorita As Integer = 5 To 0 Step -1

            For i = 0 To ObjArr.Length - 1
                j = ObjArr(i)
                Dim Tipo As String = j.GetType.Name.ToUpperInvariant
                ' Controls are reached late-bound, so zrsdata, zPriorita and zNomeCampoField must
                ' exist on every collected control; otherwise the exception is thrown here,
                ' outside the Try.
                Dim zrsdata As String = UCase(j.zrsdata.ToString)
                If j.zPriorita = Priorita Then   ' 1 Massima priorita
                    ' #### 1. Inserisce il valore del field nel controllo del form    
                    If NomeOggettoRsData = zrsdata Then

                        Try
                            ' Field raises 2100 for an unknown field name. The handler below maps
                            ' it to 2104, 2105 or 2106 by control type and raises it again. Unlike
                            ' the other handlers, a "NO" setting shows FrmErrore and still raises.
                            Dim VarX As Object = Me.Field(j.zNomeCampoField)

                            Select Case Tipo
                                ' qui inserire cosa va fatto per ogni tipo di oggetto
                                Case "IDATITEXT"
                                    ' Carico variabile campo annidatio x velocizzare calcoli
                                    j.ztipo = VarX.tipo
                                    j.zmaxlength = VarX.Lun
                                    j.zNumDecimali = VarX.NumDecimali
                                    j.Value = VarX.Value
                                Case "RT"
                                    j.ztipo = VarX.tipo
                                    j.zmaxlength = VarX.Lun
                                    j.Value = VarX.Value
                                Case "RTCOMBO"
                                    j.Value = VarX.Value
                            End Select

                        Catch ex As Exception

                            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                                Dim Frm2 As New FrmErrore(Me, ex)
                                Frm2.ShowDialog()
                            End If

                            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
                            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)
                            Dim Numero As Integer
                            Dim Messaggio As String
                            Select Case Tipo
                                Case "IDATITEXT"
                                    Numero = 2104 : Messaggio = "CaricaDati nome oggetto IDATI: " & j.Name & " - " & "Nome campo field: " & j.zNomeCampoField & " non esistente"
                                Case "RT"
                                    ' Name here is the recordset's query text, not the control's
                                    ' name.
                                    Numero = 2105 : Messaggio = "CaricaDati RT: " & Name
                                Case "RTCOMBO"
                                    Numero = 2106 : Messaggio = "CaricaDati: " & Name
                                Case Else
                                    Numero = 2100 : Messaggio = "CaricaDati: errore generico"
                            End Select

                            Err.Raise(Numero, "Recordset", Messaggio & " - " & ex.Message)

                        End Try

                    End If
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first: each control is checked, then its children, so a
    ''' container's own entry comes before the entries inside it. Only IDATITEXT, RT and RTCOMBO
    ''' controls bound to this RsData are added. An empty zNomeCampoField is filled with the
    ''' control's name.
    ''' </summary>
    Public Sub CaricaDati1(ByVal Frm As Control, ByRef ObjList As List(Of Object))
        ' Crea la collezione ObjList x assegnare prima quelli che aggiornano qualche datario
        Dim c As Control

        Try

            For Each c In Frm.Controls
                Dim Tipo As String = c.GetType.Name.ToUpperInvariant

                Select Case Tipo
                    Case "IDATITEXT"
                        Dim Obj As Object = c   ' iDatiText
                        If Not Obj Is Nothing Then
                            If Me.RsData.ToUpperInvariant = UCase(Obj.zRsData.ToString) Then
                                If String.IsNullOrEmpty(Obj.zNomeCampoField) Then Obj.zNomeCampoField = Obj.Name
                                ObjList.Add(Obj)
                            End If
                        End If
                    Case "RT"
                        Dim Obj As Object = c   ' Rt
                        If Not Obj Is Nothing Then
                            If Me.RsData.ToUpperInvariant = UCase(Obj.zRsData.ToString) Then
                                If String.IsNullOrEmpty(Obj.zNomeCampoField) Then Obj.zNomeCampoField = Obj.Name
                                ObjList.Add(Obj)
                            End If
                        End If
                    Case "RTCOMBO"
                        Dim Obj As Object = c   ' RtCombo
                        If Not Obj Is Nothing Then
                            If Me.RsData.ToUpperInvariant = UCase(Obj.zRsData.ToString) Then
                                If String.IsNullOrEmpty(Obj.zNomeCampoField) Then Obj.zNomeCampoField = Obj.Name
                                ObjList.Add(Obj)
                            End If
                        End If
                End Select

                ' Ricorsivita

                If c.Controls.Count > 0 Then Me.CaricaDati1(c, ObjList)
            Next
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm1 As New FrmErrore(Me, ex)
                Frm1.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The reverse of CaricaDati: control values go into the Fields, with no priority order.
    ''' Nothing is written to the database until Update.
    ''' </summary>
    Public Sub AggiornaDati(Frm As Control)
        ' Uguale a Caricadati solo che qui si aggiornano i valori dei campi in base all'oggetto
        Dim rsDataUpper As String = Me.RsData.ToUpperInvariant
        Try
            AggiornaDatiRicorsivo(Frm, rsDataUpper)
            ' Reassigning the same value runs the setter, which recomputes Eof, Bof and NoMatch
            ' from the current Ta.
            Me.CurRow = Me.CurRow   ' reset BOF EOF NoMatch
        Catch ex As Exception
            ': POPUP-Messaggio da visualizzare: 8k TESTO48.TXT
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore in: " & MethodBase.GetCurrentMethod().Name)

            If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "NO" Then
                Dim Frm1 As New FrmErrore(Me, ex)
                Frm1.ShowDialog()
            Else
                Err.Raise(9999, , ex.Message)
            End If
        End Try

    End Sub

    Private Sub AggiornaDatiRicorsivo(Frm As Control, rsDataUpper As String)
        For Each c As Control In Frm.Controls
            Dim Tipo As String = c.GetType.Name.ToUpperInvariant
            Select Case Tipo
                ' IDATITEXT and RT controls get their field name defaulted to the control name
                ' here. RTCOMBO controls do not, so they rely on CaricaDati1 having filled it.
                Case "IDATITEXT", "RT"
                    Dim obj As Object = c   ' iDati
                    If obj IsNot Nothing AndAlso rsDataUpper = UCase(obj.zrsdata.ToString) Then   ' RsData diverso o non il tipo corretto

                        If String.IsNullOrEmpty(obj.zNomeCampoField) Then obj.zNomeCampoField = obj.Name

                        Me.Field(obj.zNomeCampoField).Value = obj.value
                    End If
                Case "RTCOMBO"
                    Dim obj As Object = c   ' IdatiCombo
                    If Not obj Is Nothing AndAlso rsDataUpper = UCase(obj.zrsdata.ToString) Then  ' RsData diverso o non il tipo corretto
                        Me.Field(obj.zNomeCampoField).Value = obj.value
                    End If
            End Select
            ' Ricorsivita

            If c.Controls.Count > 0 Then AggiornaDatiRicorsivo(c, rsDataUpper)
        Next
    End Sub

    ''' <summary>
    ''' Needs a current row. It remembers that row's index, appends a new row with AddNew and copies
    ''' every field from the remembered Ta row. It then saves with ID 0, so Update runs an INSERT
    ''' and reloads Ta. On any error it shows the message and returns False.
    ''' </summary>
    Public Function DuplicaRecord(NomeCampo As String, Valore As Object) As Boolean
        ' duplica record modificando il campo passato (x fare 2 richieste uguali ma diverse, chiave)
        If Me.NoMatch Then
            MsgBox("DuplicaRecord: nessun record corrente")
            Return False
        End If

        ' record corrente
        Dim curC As Integer = Me.CurRow

        Try

            ' crea nuo record
            Me.AddNew()

            ' copia i campi
            For i As Integer = 0 To Me.Fields.Count - 1
                ' Precedence: the field named by NomeCampo takes Valore, even when it is
                ' PREDEFINITO. Otherwise PREDEFINITO is forced to False, and every other field
                ' copies the original row's cell, ID included, until ID is set to 0 below.
                Dim CampoX As String = Me.Fields(i).Name.ToUpper

                ' qui ci sono cambiamenti a campo importantni
                If CampoX = NomeCampo.ToUpper Then
                    ' campo calcolato espressamente
                    Me.Fields(i).Value = Valore

                ElseIf CampoX = "PREDEFINITO" Then
                    ' elimino record predefinito
                    Me.Fields(i).Value = False
                Else
                    ' copio il datatable usando la classe record corrente ......
                    ' ... ma prendendo il valore byte[ ], che la classe record manipola ed espande
                    Me.Fields(i).Value = Me.Ta.Rows.Item(curC).Item(Me.Fields(i).Name)

                End If
            Next

            ' duplico nuovo record (AddNew, Update) senza dover mettere ID = 0 perchè nuovo record
            Me.Field("ID").Value = 0
            Me.Update()


            Return True
        Catch ex As Exception
            MsgBox("DuplicaRecord" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Every cursor change goes through this setter. With 3 rows, 3 becomes -1 with Eof True, -2
    ''' becomes -1 with Bof True, and 1 stays 1 with all three flags False. LockLoop runs unless
    ''' NOLOCK is set or no lock was requested. Ta must already be loaded.
    ''' </summary>
    Public Property CurRow As Integer
        ' Property cod. di rs su recordsAccess modificato x log. serv. cli.
        Get
            Return Me.CCurRow
        End Get
        Set(value As Integer)
            Me.CCurRow = value

            If Me.CCurRow > Me.Ta.Rows.Count - 1 Then
                Me.CCurRow = -1
                Me.Eof = True
                Me.Bof = False
                Me.NoMatch = True
            ElseIf Me.CCurRow < 0 Then
                Me.CCurRow = -1
                Me.Eof = False
                Me.Bof = True
                Me.NoMatch = True
            Else
                Me.Eof = False
                Me.Bof = False
                Me.NoMatch = False
            End If

            If Me.LockRecordA = True And Me.NOLOCK = False Then Me.LockLoop()
        End Set
    End Property

#Region "DISPOSE"
    Public Sub Dispose()
        Dispose(True)
    End Sub
    ''' <summary>
    ''' With disposing True, it releases the lock if still held, removes the MRecordsets entry,
    ''' hides the progress bar and frees its number. It also clears Name, Fields, mMdb and tabella,
    ''' but leaves Ta and Da as they are. With False, it only marks the instance disposed.
    ''' </summary>
    Public Overridable Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Me.LockRecordA = True Then
                ' l'unlock del record lo faccio sempre
                Me.Lo.UnLockRecord(Me.tabella)
            End If

            Dim Ta As String = Me.tabella

            ' tolgo dalla collection
            If Me.mRecordsetsItem IsNot Nothing Then Me.mMdb.MRecordsets.Remove(Me.mRecordsetsItem)

            If Me.Progress > 0 Then
                mMdb.FrmMdi.controls("StatusStrip").items("Pb" & Me.Progress).visible = False
                Me.mMdb.ProgressNum.Remove(Me.Progress)
            End If

            ' Svuoto l'oggetto recordSet

            Me.Name = Nothing
            ' A new empty list is assigned rather than clearing the old one, so a caller holding
            ' the old list keeps its Field objects.
            Me.Fields = New List(Of Field)
            ' After this, any method that reaches mMdb fails until Open runs again.
            Me.mMdb = Nothing
            Me.tabella = Nothing
        End If

        Me.disposed = True

    End Sub
#End Region

    'Condiviso per TmpVisualizza
    Public Sub TmpVisualizza(NomeTabella As String)
        ' Shows the named table in a TestTabTmp window on a new thread and returns at once; the
        ' window gets the same Mdb object as this recordset.
        Dim ThreadFinestra As New Thread(AddressOf TmpVisualizzaX)

        ' Windows Forms windows need a single-threaded apartment thread, and the apartment must be
        ' set before Start.
        ThreadFinestra.SetApartmentState(ApartmentState.STA)  ' Add this line to set thread state

        Dim P As New Parameters
        P.NomeTabella = NomeTabella
        P.Db = Me.mMdb
        ThreadFinestra.Start(P)

    End Sub
    Private Sub TmpVisualizzaX(P As Parameters)

        ' Application.Run starts a message loop on this thread and blocks it until the window
        ' closes.
        Application.Run(New TestTabTmp With {.NomeTabella = P.NomeTabella, .Db = P.Db})
    End Sub

End Class
