' Converts Access 97 MDB files to Access 2000+ format and reads a DAO table into a DataTable.
' AssicuraMdbFormatoAccess2000 uses IsMdbAccess97 to check the file header and
' PercorsoMdbAccess2000 to name the "-2000" copy. It reuses that copy when it is current;
' otherwise CompactaMdbVersioneAccess2000 tries three engines in turn, and EliminaSeEsiste removes
' partial output between attempts. ConverteInDataTable opens a database through a private DAO
' engine, builds typed columns from the recordset fields, then copies every record.
Imports Microsoft.Office.Interop.Access.Dao
Public Class Mengine
    Public mDbs As New Collection
    Friend I As Integer

#Region "mdb Access97 -> Access2000"

    ' True se il file MDB e' in formato Access 97 (Jet 3.0).
    ' Il byte alla posizione 20 del file nativo JET vale 0 per Jet 3.0 e 1 per Jet 4.0+.
    Public Function IsMdbAccess97(ByVal percorsoMdb As String) As Boolean
        ' An empty or missing path gives False, so AssicuraMdbFormatoAccess2000 reaches this check
        ' only after its own existence test.
        If String.IsNullOrEmpty(percorsoMdb) OrElse Not System.IO.File.Exists(percorsoMdb) Then
            Return False
        End If
        ' FileShare.ReadWrite lets the header be read even while another process has the database
        ' open for writing.
        Using fs As New System.IO.FileStream(percorsoMdb, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            ' A file shorter than 21 bytes has no byte at offset 20, so it is treated as not
            ' Access 97.
            If fs.Length < 21 Then Return False
            fs.Position = 20
            Return (fs.ReadByte() = 0) ' Jet 3.0 = Access 97
        End Using
    End Function

    ' Garantisce che percorsoMdb punti ad un database in formato Access 2000+.
    ' Se il file e' in formato Access 97, viene automaticamente convertito e "percorsoMdb"
    ' viene aggiornato al percorso finale (uguale a "<origine>-2000.mdb" in input).
    '
    ' Ritorna False (con "messaggioErrore" valorizzato) in caso di errore bloccante.
    Public Function AssicuraMdbFormatoAccess2000(ByRef percorsoMdb As String, ByRef messaggioErrore As String) As Boolean
        ' Cleared first so that a True return always leaves the message empty.
        messaggioErrore = ""
        If String.IsNullOrEmpty(percorsoMdb) OrElse Not System.IO.File.Exists(percorsoMdb) Then
            messaggioErrore = "File MDB non trovato: " & percorsoMdb
            Return False
        End If
        ' The file is already 2000+ format, or too short to judge, so the path is returned
        ' unchanged.
        If Not IsMdbAccess97(percorsoMdb) Then
            Return True
        End If
        Dim percorsoDestinazione As String = PercorsoMdbAccess2000(percorsoMdb)
        ' The existing copy is reused only if it is converted and written no earlier than the
        ' source. For example, a source saved at 10:00 and a copy at 10:05 give reuse; editing the
        ' source at 10:10 forces a new conversion.
        If System.IO.File.Exists(percorsoDestinazione) AndAlso Not IsMdbAccess97(percorsoDestinazione) AndAlso System.IO.File.GetLastWriteTimeUtc(percorsoDestinazione) >= System.IO.File.GetLastWriteTimeUtc(percorsoMdb) Then
            percorsoMdb = percorsoDestinazione
            Return True
        End If
        Try
            ' A stale or still-97 copy is removed so the checks below only see output from this
            ' conversion.
            If System.IO.File.Exists(percorsoDestinazione) Then
                System.IO.File.Delete(percorsoDestinazione)
            End If
            CompactaMdbVersioneAccess2000(percorsoMdb, percorsoDestinazione)
            ' The compaction routine returns as soon as an engine reports no error, so the
            ' result's existence and format are verified separately.
            If Not System.IO.File.Exists(percorsoDestinazione) Then
                messaggioErrore = "Conversione Access 97 fallita: non è stato creato " & percorsoDestinazione
                Return False
            End If
            If IsMdbAccess97(percorsoDestinazione) Then
                messaggioErrore = "Conversione Access 97 fallita: " & percorsoDestinazione & " risulta ancora in formato Access 97"
                Return False
            End If
            percorsoMdb = percorsoDestinazione
            Return True
        Catch ex As Exception
            ' Cleanup is best effort; a failed delete is ignored so the original error is
            ' reported. percorsoMdb still holds the source path here, because it is reassigned
            ' only on success.
            If System.IO.File.Exists(percorsoDestinazione) Then
                Try
                    System.IO.File.Delete(percorsoDestinazione)
                Catch
                End Try
            End If
            messaggioErrore = "Impossibile convertire " & percorsoMdb & " da Access 97 ad Access 2000." & vbLf & "Serve Microsoft Jet 4.0 (o Access Database Engine 2010 32-bit)." & vbLf & "Dettaglio: " & ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Keeps the folder and extension and adds "-2000" before the extension, e.g.
    ''' C:\dati\archivio.mdb becomes C:\dati\archivio-2000.mdb.
    ''' </summary>
    Public Function PercorsoMdbAccess2000(ByVal percorsoMdb As String) As String
        Dim cartella As String = System.IO.Path.GetDirectoryName(percorsoMdb)
        Dim nome As String = System.IO.Path.GetFileNameWithoutExtension(percorsoMdb)
        Dim estensione As String = System.IO.Path.GetExtension(percorsoMdb)
        Return System.IO.Path.Combine(cartella, nome & "-2000" & estensione)
    End Function

    ' Compatta un file MDB in una copia in formato Access 2000.
    ' I meccanismi provati in ordine sono:
    '   1) DAO.DBEngine.36  -> Microsoft Access 97+
    '   2) JRO.JetEngine    -> Microsoft DAO/JRO 4.0 Object Library, windows OLEDB Support
    '   3) ACE DAO (Office) -> Access Database Engine 2010 con DAO abilitato
    Private Sub CompactaMdbVersioneAccess2000(ByVal origine As String, ByVal destinazione As String)
        ' Each engine's failure is collected so the final exception reports every attempt.
        Dim errori As New List(Of String)
        Try
            ' The engine is created late-bound with CreateObject, so an unregistered engine fails
            ' at run time and is caught here.
            CreateObject("DAO.DBEngine.36").CompactDatabase(origine, destinazione, ";LANGID=0x0409;CP=1252;COUNTRY=0", 64)
            Return
        Catch ex As Exception
            errori.Add("DAO.DBEngine.36: " & ex.Message)
            ' Partial output is removed so the next engine starts with a free destination.
            EliminaSeEsiste(destinazione)
        End Try
        Try
            ' JRO takes OLE DB connection strings rather than bare paths, for both source and
            ' destination.
            CreateObject("JRO.JetEngine").CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & origine, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & destinazione & ";Jet OLEDB:Engine Type=5")
            Return
        Catch ex As Exception
            errori.Add("JRO.JetEngine: " & ex.Message)
            EliminaSeEsiste(destinazione)
        End Try
        Try
            ' This last attempt uses the DAO interop assembly referenced by the project instead of
            ' a late-bound COM object.
            Dim aceEngine As New PrivDBEngineClass()
            aceEngine.CompactDatabase(origine, destinazione, ";LANGID=0x0409;CP=1252;COUNTRY=0", DatabaseTypeEnum.dbVersion40)
            Return
        Catch ex As Exception
            errori.Add("ACE DAO: " & ex.Message)
            EliminaSeEsiste(destinazione)
        End Try
        ' Reached only when all three attempts fail; the message reads like "DAO.DBEngine.36: … |
        ' JRO.JetEngine: … | ACE DAO: …".
        Throw New Exception(String.Join(" | ", errori.ToArray()))
    End Sub

    ''' <summary>
    ''' Delete errors are swallowed so the caller can continue with the next step.
    ''' </summary>
    Private Sub EliminaSeEsiste(ByVal percorso As String)
        If System.IO.File.Exists(percorso) Then
            Try
                System.IO.File.Delete(percorso)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works in two passes over one recordset: the schema first, then the rows. StrConn is passed
    ''' to OpenDatabase as the database name.
    ''' </summary>
    Public Function ConverteInDataTable(StrConn As String, Tabella As String) As DataTable
        Dim daoengine As PrivDBEngineClass
        Dim db As Database = Nothing, tabelle As Recordset2 = Nothing, colonna As Field2
        Dim t As New DataTable, newcol As DataColumn
        daoengine = New PrivDBEngineClass()
        Try
        db = daoengine.OpenDatabase(StrConn)
        tabelle = db.OpenRecordset(Tabella)
        ' The columns are created in field order, with the same names that the row pass uses
        ' later.
        For Each colonna In tabelle.Fields
            Select Case colonna.Type
                ' Both Integer and Long fit in Int32.
                Case DataTypeEnum.dbInteger, DataTypeEnum.dbLong        ' 3 , 4
                    t.Columns.Add(colonna.Name, GetType(System.Int32))
                Case DataTypeEnum.dbCurrency, DataTypeEnum.dbDecimal     ' 5 , 20
                    t.Columns.Add(colonna.Name, GetType(System.Decimal))
                Case DataTypeEnum.dbDouble
                    t.Columns.Add(colonna.Name, GetType(System.Double))
                Case DataTypeEnum.dbSingle
                    t.Columns.Add(colonna.Name, GetType(System.Single))
                Case DataTypeEnum.dbByte
                    t.Columns.Add(colonna.Name, GetType(System.Byte))
                Case DataTypeEnum.dbGUID
                    t.Columns.Add(colonna.Name, GetType(String))
                Case DataTypeEnum.dbText        ' il tipo Text di ACCESS
                    newcol = t.Columns.Add(colonna.Name, GetType(String))
                    ' A Text field with size 0 gets a 500000-character limit instead of a zero
                    ' limit.
                    If colonna.Size > 0 Then
                        newcol.MaxLength = colonna.Size
                    Else ' gestione sulle tabelle che in Access hanno un capo definito di tipo Text senza specificare la dimensione
                        newcol.MaxLength = 500000
                    End If
                Case DataTypeEnum.dbMemo        ' il tipo Memo
                    newcol = t.Columns.Add(colonna.Name, GetType(String))
                    newcol.MaxLength = 500000
                Case DataTypeEnum.dbBoolean
                    t.Columns.Add(colonna.Name, GetType(System.Boolean))
                Case DataTypeEnum.dbDate
                    t.Columns.Add(colonna.Name, GetType(System.DateTime))
                ' Any type not mapped above shows a message and raises error 2102, ending the
                ' whole read; Finally still closes the objects.
                Case Else
                    MsgBox("il tipo non esiste")
                    Err.Raise(2102, "Recordset", "GetDataTable: " & colonna.Name & " il tipo non esiste")
            End Select
        Next
        Dim NewRow As DataRow
        ' Each record becomes one DataRow, with values assigned by column name and matched to the
        ' columns built in the first pass.
        While Not tabelle.EOF()
            NewRow = t.NewRow
            For Each colonna In tabelle.Fields
                NewRow.Item(colonna.Name) = colonna.Value
            Next
            t.Rows.Add(NewRow)
            tabelle.MoveNext()
        End While
        ' The return happens inside Try, so Finally closes the recordset before its database.
        Return t
        Finally
            If tabelle IsNot Nothing Then tabelle.Close()
            If db IsNot Nothing Then db.Close()
        End Try
    End Function

    Public Function Compatta(ByVal StrConn As String) As Boolean
        Return (True)
    End Function
#End Region
End Class
